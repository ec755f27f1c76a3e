using System;
using System.Windows.Forms;

namespace AutoTrader
{
    /// <summary>
    /// Handling of errors
    /// </summary>
    /// <description> Handling of errors</description>
    sealed class modErrorHandler
    {
        /// <summary>
        /// Projects the error message to the user
        /// </summary>
        /// <description> Projects the error message to the user</description>
        public static void ShowError(String modName, String funcName, Exception ex)
        {
            // Blocks until the user closes the dialog, so it must run on a thread that can show
            // UI; the exception is read without a null check.
            MessageBox.Show("Module : " + modName + Environment.NewLine +
                                  "Function : " + funcName + Environment.NewLine +
                                  "Source : " + ex.Source + Environment.NewLine +
                                  "Status : " + ex.GetType().ToString() + Environment.NewLine +
                                  "Description : " + ex.Message, "AutoTrader",
                             MessageBoxButtons.OK, MessageBoxIcon.Error);

        }
    }
}
