/*
 * Shows a caught exception in a modal error dialog, naming the module and function passed in by
 * the caller.
 */
using System;
using Microsoft.VisualBasic;
using System.Windows.Forms;

namespace TimedBars
{
	static class modErrorHandler
	{

		public static void ShowError(string modName, string funcName, Exception ex)
		{

			// Each detail gets its own line, and the call blocks until the user clicks OK.
			MessageBox.Show("Module : " + modName + Environment.NewLine + "Function : " + funcName + Environment.NewLine + "Source : " + ex.Source + Environment.NewLine + "Status : " + ex.GetType().ToString() + Environment.NewLine + "Description : " + ex.Message, "TimedBars", MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
	}
}
