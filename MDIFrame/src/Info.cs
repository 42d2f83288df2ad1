/*
 * Dialog whose controls come from the form's resources; the constructor then puts VersiInfo's
 * Header into the version label and keeps its Revision in VERSION, and OK or Enter closes it.
 */
using System;
using System.Windows.Forms;

namespace MDIFrame
{
	/// <summary>
	/// About box: the program's version and build.
	/// </summary>
	public class Info : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label labelTitel;
		private System.Windows.Forms.Label labelVersion;
		private System.Windows.Forms.Button buttonOK;
		private VersiInfo vinfo = new VersiInfo();

		public string VERSION;

		public Info()
		{
			InitializeComponent();
			VERSION = vinfo.Revision;
			labelVersion.Text = vinfo.Header;
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Info));
			this.labelTitel = new System.Windows.Forms.Label();
			this.labelVersion = new System.Windows.Forms.Label();
			this.buttonOK = new System.Windows.Forms.Button();
			this.SuspendLayout();
			resources.ApplyResources(this.labelTitel, "labelTitel");
			this.labelTitel.Name = "labelTitel";
			resources.ApplyResources(this.labelVersion, "labelVersion");
			this.labelVersion.Name = "labelVersion";
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			resources.ApplyResources(this.buttonOK, "buttonOK");
			this.buttonOK.Name = "buttonOK";
			this.AcceptButton = this.buttonOK;
			this.Controls.Add(this.labelTitel);
			this.Controls.Add(this.labelVersion);
			this.Controls.Add(this.buttonOK);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Info";
			resources.ApplyResources(this, "$this");
			this.ResumeLayout(false);
		}
	}
}
