using System.Collections.Generic;
using System.Windows.Forms;

namespace MDIFrame.Tests
{
	/// <summary>
	/// Answers the program's modal message boxes with their default button and keeps their texts.
	/// </summary>
	public class Messages : System.IDisposable
	{
		public List<string> Texts = new List<string>();
		Timer timer = new Timer { Interval = 100 };

		public Messages()
		{
			timer.Tick += delegate
			{
				foreach (Form f in new List<Form>(System.Linq.Enumerable.Cast<Form>(Application.OpenForms)))
					if (f.Modal)
					{
						foreach (Control c in f.Controls)
							Texts.Add(c.Text);
						f.DialogResult = f.AcceptButton != null ? ((Button)f.AcceptButton).DialogResult : DialogResult.OK;
					}
			};
			timer.Start();
		}

		public string All { get { return string.Join("\n", Texts); } }

		public void Dispose() { timer.Dispose(); }
	}
}
