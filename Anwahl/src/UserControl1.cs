/*
 * Draws a round caption button. On load and on each paint it clips the control to an ellipse
 * filling its bounds and draws a thick yellow ring. OnPaint then centers a red caption, using a
 * larger bold font and turning a gold background green while the state is Aktiv.
 */
namespace Anwahl
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Windows.Forms;

	public class UserControl1 : System.Windows.Forms.UserControl
	{
		private State CurrentState;
		private string Caption;
		private System.ComponentModel.IContainer components;

		public UserControl1()
		{

			this.Load += new System.EventHandler(this.UserControl1_Load);
			InitializeComponent();
		}

		//UserControl1 überschreibt Dispose zum Bereinigen der Komponentenliste.
		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if ((components != null)) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		//Die folgende Prozedur ist für den Windows Form-Designer erforderlich
		//Sie kann mit dem Windows Form-Designer modifiziert werden.
		//Verwenden Sie nicht den Code-Editor zur Bearbeitung.
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
  {
			this.components = new System.ComponentModel.Container();
 		}

private void UserControl1_Load(object sender, System.EventArgs e)
		{
			Graphics g = this.CreateGraphics();
			Rectangle r;
			GraphicsPath Path = new GraphicsPath();
		    r = new System.Drawing.Rectangle(0, 0, this.Width, this.Height);
		    Path.AddEllipse(r);
			this.Region = new Region(Path);
		    g.DrawEllipse(new Pen(Color.Yellow, 12), r);
		}

		protected override void OnPaint(PaintEventArgs pe)
		{
			GraphicsPath Path = new GraphicsPath();
			Rectangle r;
		    r = new System.Drawing.Rectangle(0, 0, this.Width, this.Height);
		    Path.AddEllipse(r);
			// The old region is disposed only after its replacement is assigned. Rebuilding it on
			// every paint keeps the ellipse matched to the current size.
			Region oldRegion = this.Region;
			this.Region = new Region(Path);
			Path.Dispose();
			if (oldRegion != null) oldRegion.Dispose();
			// The 12-pixel pen is centered on the ellipse edge, so the outer half falls outside
			// the region and is clipped away.
			using (Pen pen = new Pen(Color.Yellow , 12)) pe.Graphics.DrawEllipse(pen, r);			
			Font f;

			if (CurrentState == State.Aktiv) {
				// Only a gold background changes. Other colors stay as they are.
				if (this.BackColor.Equals(Color.Gold)) {
					this.BackColor = Color.Green;
				}
				f = new Font("Arial", 30, FontStyle.Bold);
            } else {
				f = new Font("Arial", 24, FontStyle.Regular);
            }
			int stringx;
			int stringy;

			float width = (float) this.Width;
			// Centering example: a width of 200 and a measured text width of 120 give (200 - 120)
			// / 2 = 40. The checked cast throws if the result overflows int.
			stringx = checked((int) Math.Round((double) ((width - (pe.Graphics.MeasureString(Caption, f).Width)) / 2)));
            float height = (float) this.Height;
			stringy = checked((int) Math.Round((double) ((height - (pe.Graphics.MeasureString(Caption, f).Height)) / 2)));
			pe.Graphics.DrawString(Caption, f, Brushes.Red, stringx, stringy);
			f.Dispose();
		}
		public enum State
		{
			Aktiv,
			Inaktiv
		}
	}

}
