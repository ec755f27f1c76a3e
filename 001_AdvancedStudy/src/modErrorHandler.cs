using System;
using System.Windows.Forms;

namespace AdvancedStudy
{
	/// <summary>
	/// Handles exceptions and shows them to the user in a message box
	/// </summary>
	internal sealed class modErrorHandler
	{
		//PURPOSE:       Public Shared procedure that handles the exceptions
		//INPUT PARAMS:  Module name, function name, and the exception class object
		//OUTPUT PARAMS: None
		public static void ShowError(string modName, string funcName, Exception ex)
		{
			// Blocks until the user clicks OK. A null ex throws NullReferenceException here, and
			// "Status" shows the full type name of the exception, not a code.
			MessageBox.Show("Module : " + modName + Environment.NewLine
				+ "Function : " + funcName + Environment.NewLine
				+ "Source : " + ex.Source + Environment.NewLine
				+ "Status : " + ex.GetType().ToString() + Environment.NewLine
				+ "Description : " + ex.Message, "AdvancedStudy", MessageBoxButtons.OK,
				MessageBoxIcon.Error);
		}
	}
}
