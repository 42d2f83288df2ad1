/*
 * Lets the user pick which numbered lists to request, held as a 16-slot int array where zero marks
 * an empty slot. The constructor copies the caller's values, Load turns them into checkbox states,
 * and the OK handler rebuilds the array from the checkboxes in a fixed order. A shared validity
 * flag ties OK, Cancel and Closing together: closing is refused unless OK produced at least one
 * entry or Cancel was pressed.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using FehlerMeldung;
using BasisModul;

namespace MDIFrame
{
	public class RawData : System.Windows.Forms.Form
	{
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.CheckBox cbList1;
		private System.Windows.Forms.CheckBox cbList3;
		private System.Windows.Forms.CheckBox cbList64;
		private System.Windows.Forms.CheckBox cbList178;
		private System.Windows.Forms.CheckBox cbListNr;
		private System.Windows.Forms.Button btOk;
		private System.Windows.Forms.Button btCancel;
		private System.Windows.Forms.NumericUpDown nupListNr;

		protected config m_config;

		public int[] ListNrArray;
		private System.Windows.Forms.CheckBox cbList50;
		private System.Windows.Forms.CheckBox cbListTexte;
		private System.ComponentModel.Container components = null;
		// Flag, ob Eingaben gültig sind
		private bool bValidFlg = false;

		/// <summary>
		/// initvalues must hold at least 16 elements; only the first 16 are copied into the
		/// dialog's own array.
		/// </summary>
		public RawData(int[] initvalues)
		{
			InitializeComponent();
			ListNrArray = new int[16];
			for(int i=0;i<16;i++)
				ListNrArray[i] = initvalues[i];
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Vom Windows Form-Designer generierter Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RawData));
			this.btOk = new System.Windows.Forms.Button();
			this.btCancel = new System.Windows.Forms.Button();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.cbListTexte = new System.Windows.Forms.CheckBox();
			this.cbList50 = new System.Windows.Forms.CheckBox();
			this.cbListNr = new System.Windows.Forms.CheckBox();
			this.cbList178 = new System.Windows.Forms.CheckBox();
			this.cbList64 = new System.Windows.Forms.CheckBox();
			this.cbList3 = new System.Windows.Forms.CheckBox();
			this.cbList1 = new System.Windows.Forms.CheckBox();
			this.nupListNr = new System.Windows.Forms.NumericUpDown();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.nupListNr)).BeginInit();
			this.SuspendLayout();
			// 
			// btOk
			// 
			resources.ApplyResources(this.btOk, "btOk");
			this.btOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btOk.Name = "btOk";
			this.btOk.Click += new System.EventHandler(this.btOk_Click);
			// 
			// btCancel
			// 
			resources.ApplyResources(this.btCancel, "btCancel");
			this.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btCancel.Name = "btCancel";
			this.btCancel.Click += new System.EventHandler(this.btCancel_Click);
			// 
			// groupBox1
			// 
			resources.ApplyResources(this.groupBox1, "groupBox1");
			this.groupBox1.Controls.Add(this.cbListTexte);
			this.groupBox1.Controls.Add(this.cbList50);
			this.groupBox1.Controls.Add(this.cbListNr);
			this.groupBox1.Controls.Add(this.cbList178);
			this.groupBox1.Controls.Add(this.cbList64);
			this.groupBox1.Controls.Add(this.cbList3);
			this.groupBox1.Controls.Add(this.cbList1);
			this.groupBox1.Controls.Add(this.nupListNr);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.TabStop = false;
			// 
			// cbListTexte
			// 
			resources.ApplyResources(this.cbListTexte, "cbListTexte");
			this.cbListTexte.Name = "cbListTexte";
			// 
			// cbList50
			// 
			resources.ApplyResources(this.cbList50, "cbList50");
			this.cbList50.Name = "cbList50";
			// 
			// cbListNr
			// 
			resources.ApplyResources(this.cbListNr, "cbListNr");
			this.cbListNr.Name = "cbListNr";
			this.cbListNr.CheckedChanged += new System.EventHandler(this.cbListNr_CheckedChanged);
			// 
			// cbList178
			// 
			resources.ApplyResources(this.cbList178, "cbList178");
			this.cbList178.Name = "cbList178";
			// 
			// cbList64
			// 
			resources.ApplyResources(this.cbList64, "cbList64");
			this.cbList64.Name = "cbList64";
			// 
			// cbList3
			// 
			resources.ApplyResources(this.cbList3, "cbList3");
			this.cbList3.Name = "cbList3";
			// 
			// cbList1
			// 
			resources.ApplyResources(this.cbList1, "cbList1");
			this.cbList1.Name = "cbList1";
			// 
			// nupListNr
			// 
			resources.ApplyResources(this.nupListNr, "nupListNr");
			this.nupListNr.Maximum = new System.Decimal(new int[] {
																	  255,
																	  0,
																	  0,
																	  0});
			this.nupListNr.Minimum = new System.Decimal(new int[] {
																	  1,
																	  0,
																	  0,
																	  0});
			this.nupListNr.Name = "nupListNr";
			this.nupListNr.Value = new System.Decimal(new int[] {
																	1,
																	0,
																	0,
																	0});
			// 
			// RawData
			// 
			this.AcceptButton = this.btOk;
			resources.ApplyResources(this, "$this");
			this.CancelButton = this.btCancel;
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.btCancel);
			this.Controls.Add(this.btOk);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "RawData";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.Closing += new System.ComponentModel.CancelEventHandler(this.RawData_Closing);
			this.Load += new System.EventHandler(this.RawData_Load);
			this.groupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.nupListNr)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		private void cbListNr_CheckedChanged(object sender, System.EventArgs e)
		{
			if(cbListNr.Checked)
				nupListNr.Enabled = true;
			else
				nupListNr.Enabled = false;
		}

		private void btOk_Click(object sender, System.EventArgs e)
		{
			// Clearing first keeps unticked lists from leaving numbers behind from the initial
			// values.
			int i=0;
			for(i=0;i<16;i++)
			{
				ListNrArray[i] = 0;
			}

			i = 0;
			if(cbList1.Checked)
			{
				ListNrArray[i] = 1;
				i++;
			}

			if(cbList3.Checked)
			{
				ListNrArray[i] = 3;
				i++;
			}

			// The texts option stands for the six lists 21 to 26. At most 12 numbers can be
			// written in all (five single lists, six text lists, one free number), so i stays
			// below 16.
			if(cbListTexte.Checked)
			{
				ListNrArray[i] = 21;
				i++;
				ListNrArray[i] = 22;
				i++;
				ListNrArray[i] = 23;
				i++;
				ListNrArray[i] = 24;
				i++;
				ListNrArray[i] = 25;
				i++;
				ListNrArray[i] = 26;
				i++;
			}

			if(cbList50.Checked)
			{
				ListNrArray[i] = 50;
				i++;
			}

			if(cbList64.Checked)
			{
				ListNrArray[i] = 64;
				i++;
			}

			if(cbList178.Checked)
			{
				ListNrArray[i] = 178;
				i++;
			}

			if(cbListNr.Checked)
			{
				int UpDown = (int)nupListNr.Value;
				// UpDown schon in der Liste vorhanden
				int j;
				// Empty slots hold 0 and the spinner's minimum is 1, so they never match. Example:
				// ticking list 3 and entering 3 as free number leaves the single entry 3 with i =
				// 1.
				for(j=0;j<16;j++)
				{
					if(ListNrArray[j] == UpDown)
					{
						break;
					}
				}
				if(j == 16)
				{   // noch nicht drin:
					ListNrArray[i] = UpDown;
					i++;
				}
			}
			if(i>0)
				bValidFlg=true;
			else
				bValidFlg=false;
			// Mono runs Closing when the button hands on its DialogResult, before this handler; so the
			// result is set again here, once the flag is known.
			if(bValidFlg) DialogResult = DialogResult.OK;
		}

		/// <summary>
		/// Any close, the close box included, is refused while the flag is false; only OK with at
		/// least one entry, or the Cancel button, sets it.
		/// </summary>
		private void RawData_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if(!bValidFlg)
				e.Cancel=true;
		}

		private void RawData_Load(object sender, System.EventArgs e)
		{
			int i, j;
			int TextNr = 0;
			int FreieListNr = 0;

			cbList1.Checked = false;
			cbList3.Checked = false;
			cbListTexte.Checked = false;
			cbList50.Checked = false;
			cbList64.Checked = false;
			cbList178.Checked = false;
			cbListNr.Checked = false;
			nupListNr.Enabled = false;
			nupListNr.Value = 1;

			// Fixed numbers tick their boxes, 21 to 26 each set one bit of TextNr, and any other
			// number becomes the free number, the last one found winning.
			for(i=0;i<16;i++)
			{
				j = ListNrArray[i];
				if(j>0)
				{
					switch(j)
					{
						case 1:
							cbList1.Checked = true;
							break;
						case 3:
							cbList3.Checked = true;
							break;
						case 50:
							cbList50.Checked = true;
							break;
						case 64:
							cbList64.Checked = true;
							break;
						case 178:
							cbList178.Checked = true;
							break;
						default:
							if((j>=21)&&(j<=26))
							{
								TextNr |= 1<<(j-21);
							}
							else
							{
								FreieListNr = j;
							}
							break;
					}
				}
			}

			// All six bits (0x3f) tick the texts box. A partial set puts its highest number into
			// the spinner instead, replacing any other free number: slots holding 22 and 24 give
			// TextNr = 0b1010, and the loop ends at 24.
			if(TextNr == 0x3f)
				cbListTexte.Checked = true;
			else
			{
				if(TextNr > 0)
				{
					for(i=0;i<6;i++)
					{
						if((TextNr & (1<<i)) > 0)
						{
							FreieListNr = 21+i;
						}
					}
				}
			}

			if(FreieListNr > 0)
			{
				cbListNr.Checked = true;
				nupListNr.Enabled = true;
				nupListNr.Value = FreieListNr;
			}
		}

		/// <summary>
		/// The flag is set first so RawData_Closing lets the dialog close.
		/// </summary>
		private void btCancel_Click(object sender, System.EventArgs e)
		{
			bValidFlg = true;
			DialogResult = DialogResult.Cancel;
		}
	}
}
