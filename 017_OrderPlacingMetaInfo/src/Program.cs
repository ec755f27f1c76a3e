using System;
using System.Windows.Forms;

namespace OrderPlacingMetaInfo
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // Building the form starts the API session; Run blocks until it closes.
            Application.Run(new OrderPlacingMetaInfo());
        }
    }
}
