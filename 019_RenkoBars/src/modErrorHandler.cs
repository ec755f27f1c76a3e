/*
 * Shows an exception as a modal error dialog titled RenkoBars, listing the given module and
 * function names with the exception's source, type and message.
 */
using System;
using System.Windows.Forms;

namespace RenkoBars
{
	/// <summary>
	/// Defines a common error handler to show the error to the user.
	/// </summary>
	sealed class modErrorHandler
	{
		public static void ShowError(string modName, string funcName, Exception ex)
		{
            // ex must not be null, as its members are read directly; the call blocks until OK is
            // clicked.
            MessageBox.Show("Module : " + modName + Environment.NewLine +
                                   "Function : " + funcName + Environment.NewLine +
                                   "Source : " + ex.Source + Environment.NewLine +
                                   "Status : " + ex.GetType().ToString() + Environment.NewLine +
                                   "Description : " + ex.Message, "RenkoBars", MessageBoxButtons.OK,
                                   MessageBoxIcon.Error);
		}
	}
}
