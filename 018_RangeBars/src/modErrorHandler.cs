/*
 * Reports a caught exception in a modal error box naming the caller's module and function, plus
 * the exception's source, type and message.
 */
using System;
using System.Windows.Forms;
using QUAREVIA;

namespace RangeBars 
{
    sealed class modErrorHandler
    {
        public static void ShowError(String modName, String funcName, Exception ex)
        {
            // Blocks until OK is pressed; ex must not be null, since its members are read
            // directly.
            MessageBox.Show("Module : " + modName + Environment.NewLine +
                "Function : " + funcName + Environment.NewLine +
                "Source : " + ex.Source + Environment.NewLine +
                "Status : " + ex.GetType().ToString() + Environment.NewLine +
                "Description : " + ex.Message, "RangeBars", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}
