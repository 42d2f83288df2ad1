/*
 * Small top-most dialog with one OK button where the user picks one of three file kinds:
 * configuration, statistic or raw data. The constructor preselects statistic. Only the
 * configuration and statistic buttons are public, so outside code sees raw data only as neither of
 * them being checked.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MDIFrame
{
	/// <summary>
	/// Dialog zur Auswahl des Dateityps.
	/// </summary>
	public class FileTypes : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button button1;
		public System.Windows.Forms.RadioButton ConfigButton;
		public System.Windows.Forms.RadioButton StatisticButton;
		private System.Windows.Forms.RadioButton RawdataButton;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public FileTypes()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			
			// Set after InitializeComponent so the radio group starts with a defined choice; this
			// also fires the empty StatisticButton_CheckedChanged handler.
			StatisticButton.Checked = true;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FileTypes));
			this.ConfigButton = new System.Windows.Forms.RadioButton();
			this.StatisticButton = new System.Windows.Forms.RadioButton();
			this.button1 = new System.Windows.Forms.Button();
			this.RawdataButton = new System.Windows.Forms.RadioButton();
			this.SuspendLayout();
			// 
			// ConfigButton
			// 
			resources.ApplyResources(this.ConfigButton, "ConfigButton");
			this.ConfigButton.Name = "ConfigButton";
			// 
			// StatisticButton
			// 
			resources.ApplyResources(this.StatisticButton, "StatisticButton");
			this.StatisticButton.Name = "StatisticButton";
			this.StatisticButton.CheckedChanged += new System.EventHandler(this.StatisticButton_CheckedChanged);
			// 
			// button1
			// 
			this.button1.DialogResult = System.Windows.Forms.DialogResult.OK;
			resources.ApplyResources(this.button1, "button1");
			this.button1.Name = "button1";
			// 
			// RawdataButton
			// 
			resources.ApplyResources(this.RawdataButton, "RawdataButton");
			this.RawdataButton.Name = "RawdataButton";
			// 
			// FileTypes
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.RawdataButton);
			this.Controls.Add(this.button1);
			this.Controls.Add(this.StatisticButton);
			this.Controls.Add(this.ConfigButton);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FileTypes";
			this.ShowInTaskbar = false;
			this.TopMost = true;
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Wired to StatisticButton.CheckedChanged but has no body, so changing that button has no
		/// side effect.
		/// </summary>
		private void StatisticButton_CheckedChanged(object sender, System.EventArgs e)
		{

		}
	}
}
