using System;
using System.Windows.Forms;

/// <summary>
/// Shows the errors of the parts that call ErrorHandler in a message box, as their modErrorHandler
/// does. One file, linked into each C# project that calls it.
/// </summary>
internal static class ErrorHandler
{
	/// <summary>
	/// ex must not be null.
	/// </summary>
	public static void HandleError(string modName, string funcName, Exception ex)
	{
		MessageBox.Show("Module : " + modName + Environment.NewLine
			+ "Function : " + funcName + Environment.NewLine
			+ "Source : " + ex.Source + Environment.NewLine
			+ "Status : " + ex.GetType().ToString() + Environment.NewLine
			+ "Description : " + ex.Message, Application.ProductName, MessageBoxButtons.OK,
			MessageBoxIcon.Error);
	}

	/// <summary>
	/// The same box for an error the API reports.
	/// </summary>
	public static void HandleError(string modName, string funcName, QUAREVIA.QUAREVIAError quareviaError)
	{
		MessageBox.Show("Module : " + modName + Environment.NewLine
			+ "Function : " + funcName + Environment.NewLine
			+ "Status : " + quareviaError.Code + Environment.NewLine
			+ "Description : " + quareviaError.Description, Application.ProductName, MessageBoxButtons.OK,
			MessageBoxIcon.Error);
	}

	public static void ShowErrorMessage(string text, string caption, IWin32Window owner)
	{
		MessageBox.Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
	}
}
