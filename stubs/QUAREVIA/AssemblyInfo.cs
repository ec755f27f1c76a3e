// Stand-in for the platform's API engine: the test projects drive it as its servers would
// (a data error, a status change) through its internal members.
using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("VbTests")]
[assembly: InternalsVisibleTo("CsTests")]
