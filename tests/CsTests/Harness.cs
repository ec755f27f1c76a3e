using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace CsTests
{
	/// <summary>
	/// Drives a real form as a user would: finds controls by name, pumps the message loop until the
	/// engine's events arrive, and answers the modal boxes the form opens.
	/// </summary>
	public static class Harness
	{
		/// <summary>The boxes that opened while no test was answering them.</summary>
		public static readonly List<string> Unexpected = new List<string>();

		private static System.Windows.Forms.Timer s_Guard;
		private static bool s_Answering;

		/// <summary>
		/// Shows a form of the program on this thread, with the WinForms context that the engine
		/// posts its events through (the test runner installs its own).
		/// </summary>
		public static T Start<T>(Func<T> create) where T : Form
		{
			SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
			if (s_Guard == null)
			{
				// A box that no test waits for is closed and kept, so that it can't hang the run.
				s_Guard = new System.Windows.Forms.Timer { Interval = 200 };
				s_Guard.Tick += (s, e) =>
				{
					if (s_Answering)
						return;
					foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
						if (f.Modal && f.Visible)
						{
							Unexpected.Add(f.Text + ": " + DialogText(f));
							f.Close();
						}
				};
				s_Guard.Start();
			}
			Unexpected.Clear();
			T form = create();
			form.Show();
			return form;
		}

		/// <summary>The engine that the form created (the field of the form that holds it).</summary>
		public static QUAREVIA.CQGCELClass EngineOf(Form form)
		{
			foreach (FieldInfo field in form.GetType().GetFields(BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance))
				if (field.GetValue(form) is QUAREVIA.CQGCELClass engine)
					return engine;
			return null;
		}

		/// <summary>The control of that name anywhere on the form.</summary>
		public static T Ctl<T>(Form form, string name) where T : Control
		{
			Control[] found = form.Controls.Find(name, true);
			Assert.True(found.Length > 0, "no control " + name);
			return (T)found[0];
		}

		/// <summary>Pumps messages until the condition holds; false when it doesn't within the time.</summary>
		public static bool PumpUntil(Func<bool> condition, int timeoutMs = 5000)
		{
			Stopwatch sw = Stopwatch.StartNew();
			do
			{
				Application.DoEvents();
				if (condition())
					return true;
				Thread.Sleep(10);
			} while (sw.ElapsedMilliseconds < timeoutMs);
			return false;
		}

		public static void Pump(int ms)
		{
			PumpUntil(() => false, ms);
		}

		/// <summary>Clicks a button as the user would.</summary>
		public static void Click(Form form, string name)
		{
			Ctl<Button>(form, name).PerformClick();
		}

		/// <summary>
		/// Answers every modal box opened while the action runs: each one's caption and text are
		/// kept, then the answer is given (answer returns true when it answered the box itself,
		/// else the box is closed with OK).
		/// </summary>
		public static List<string> AnswerDialogs(Action action, Func<Form, bool> answer = null)
		{
			var seen = new List<string>();
			var handled = new HashSet<Form>(Application.OpenForms.Cast<Form>());
			var timer = new System.Windows.Forms.Timer { Interval = 50 };
			timer.Tick += (s, e) =>
			{
				foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
				{
					if (handled.Contains(f) || !f.Visible || !f.Modal)
						continue;
					handled.Add(f);
					seen.Add(f.Text + ": " + DialogText(f));
					if (answer == null || !answer(f))
					{
						f.DialogResult = DialogResult.OK;
						f.Close();
					}
				}
			};
			timer.Start();
			s_Answering = true;
			try
			{
				action();
				Pump(100);
			}
			finally
			{
				s_Answering = false;
				timer.Stop();
				timer.Dispose();
			}
			return seen;
		}

		/// <summary>
		/// Clicks a web link and returns what the browser it starts was given: a browser that only
		/// writes its arguments down is put first on PATH for the click.
		/// </summary>
		public static string ClickLink(Form form, string name)
		{
			string dir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "browser-" + Guid.NewGuid().ToString("N"));
			System.IO.Directory.CreateDirectory(dir);
			string log = System.IO.Path.Combine(dir, "log.txt");
			string browser = System.IO.Path.Combine(dir, "iexplore.exe");
			System.IO.File.WriteAllText(browser, "#!/bin/sh\necho \"$@\" > '" + log + "'\n");
			Process.Start("chmod", "+x " + browser).WaitForExit();
			string path = Environment.GetEnvironmentVariable("PATH");
			Environment.SetEnvironmentVariable("PATH", dir + System.IO.Path.PathSeparator + path);
			try
			{
				LinkLabel link = Ctl<LinkLabel>(form, name);
				typeof(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(link, new object[] { new LinkLabelLinkClickedEventArgs(link.Links[0]) });
				PumpUntil(() => System.IO.File.Exists(log));
			}
			finally
			{
				Environment.SetEnvironmentVariable("PATH", path);
			}
			return System.IO.File.Exists(log) ? System.IO.File.ReadAllText(log).Trim() : null;
		}

		/// <summary>The message of a message box (Mono keeps it in a field), else the form's labels.</summary>
		private static string DialogText(Form f)
		{
			FieldInfo field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
			if (field != null)
				return (string)field.GetValue(f);
			return string.Join(" ", f.Controls.OfType<Label>().Select(l => l.Text));
		}
	}
}
