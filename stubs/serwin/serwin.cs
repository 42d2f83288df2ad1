// Stands in for serwin.exe, the outside program that updates a machine's software over the
// interface and that Form1 (Aktion > Update) starts from its folder for every interface but the
// remote one. No machine is on the line here: it shows a small window "Software-Update" saying so,
// which closes by its button or by itself after a few seconds.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace serwin
{
	public class SoftwareUpdate : Form
	{
		public SoftwareUpdate()
		{
			Text = "Software-Update";
			ClientSize = new Size(300, 90);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			Label text = new Label { Text = "Kein Automat angeschlossen.", Location = new Point(12, 15), AutoSize = true };
			Button close = new Button { Text = "Schließen", Location = new Point(110, 52), Size = new Size(80, 25) };
			close.Click += (s, e) => Close();
			Timer timer = new Timer { Interval = 3000 };
			timer.Tick += (s, e) => Close();
			Controls.Add(text);
			Controls.Add(close);
			timer.Start();
		}

		[STAThread]
		static void Main()
		{
			Application.Run(new SoftwareUpdate());
		}
	}
}
