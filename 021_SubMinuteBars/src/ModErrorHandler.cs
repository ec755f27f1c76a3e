/*
 * Shows a caught exception to the user in a modal message box listing the module, function, and
 * the exception's source, type and message.
 */
using System;

namespace SubMinuteBars
{
    sealed class modErrorHandler
    {
        public static void ShowError(string modName, string funcName, Exception ex)
        {
            // The call blocks until OK is clicked; a null ex throws here, since its members are
            // read while building the text.
            System.Windows.Forms.MessageBox.Show 
            (
                "Module : " + modName + System.Environment.NewLine + 
                "Function : " + funcName + System.Environment.NewLine + 
                "Source : " + ex.Source + System.Environment.NewLine + 
                "Status : " + ex.GetType().ToString() + System.Environment.NewLine + 
                "Description : " + ex.Message,
                "SubMinuteBars", 
                System.Windows.Forms.MessageBoxButtons.OK, 
                System.Windows.Forms.MessageBoxIcon.Hand
            );
        }
    }
}
