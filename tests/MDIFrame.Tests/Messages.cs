using System.Collections.Generic;
using System.Threading;
using System.Windows.Forms;

namespace MDIFrame.Tests
{
	/// <summary>
	/// Answers the program's modal message boxes with OK and keeps their texts.
	/// </summary>
	public class Messages : System.IDisposable
	{
		public List<string> Texts = new List<string>();
		/// <summary>
		/// Answers a dialog itself, once, where it returns true (e.g. picks an entry and clicks OK).
		/// </summary>
		public System.Predicate<Form> Answer = f => false;
		readonly HashSet<Form> answered = new HashSet<Form>();
		bool running = true;

		public Messages()
		{
			new Thread(delegate ()
			{
				while (running)
				{
					Thread.Sleep(100);
					try
					{
						foreach (Form f in new List<Form>(System.Linq.Enumerable.Cast<Form>(Application.OpenForms)))
							if (f.Modal && f.Visible && !answered.Contains(f))
								f.Invoke((MethodInvoker)delegate
								{
									if (Answer(f)) { answered.Add(f); return; }
									// Mono's message box draws its text itself and keeps it in a field.
									foreach (System.Reflection.FieldInfo fi in f.GetType().GetFields(System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance))
										if (fi.FieldType == typeof(string))
											Texts.Add((string)fi.GetValue(f));
									Texts.Add(f.Text);
									f.DialogResult = DialogResult.OK;
								});
					}
					catch (System.InvalidOperationException) { }
				}
			}) { IsBackground = true }.Start();
		}

		public string All { get { return string.Join("\n", Texts); } }

		public void Dispose() { running = false; }
	}
}
