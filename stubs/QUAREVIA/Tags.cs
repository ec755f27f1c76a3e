// Stand-in for the platform's API engine: the named tags a program keeps on a request's answer.
using System.Collections.Generic;

namespace QUAREVIA
{
	/// <summary>
	/// Values kept under names (the Tag of a request's answer, a request's parameters): VB reads
	/// and writes x.Tag(name), C# x.Tag[name]. A name never set gives null, or for a request's
	/// parameters the default of its definition.
	/// </summary>
	public sealed class Tags
	{
		private readonly Dictionary<string, object> m_Values = new Dictionary<string, object>();
		private readonly QUAREVIAParameterDefinitions m_Definitions;

		internal Tags(QUAREVIAParameterDefinitions definitions = null)
		{
			m_Definitions = definitions;
		}

		public object this[string name]
		{
			get => m_Values.TryGetValue(name, out object value) ? value : m_Definitions?.ItemByName[name]?.DefaultValue;
			set => m_Values[name] = value;
		}
	}
}
