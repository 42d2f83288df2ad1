/*
 * Dialog that shows the semicolon-separated phone list in an editable grid, saves edits back to
 * the same file, and hands the chosen row's number to the caller through m_strTelefonNr. The
 * constructor builds the controls before initList, since initList adds grid column styles and
 * binds the grid. Edits or deletions enable the save button and a successful save disables it
 * again. Choosing by double-click or OK reads the current row's TelefonNr column and replaces a
 * number holding anything but digits by a single space.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Text;
using FehlerMeldung;

namespace MDIFrame
{
	public class Telefonbuch: System.Windows.Forms.Form
	{
		private string m_strPath;
		private string m_strCulture;
		/// <summary>
		/// Chosen phone number; a single space means no usable number was picked.
		/// </summary>
		public string m_strTelefonNr;
		private System.Windows.Forms.Button button3;
		private System.Windows.Forms.DataGrid addressList;
		private System.Windows.Forms.DataGridTableStyle dataGridTableStyle2;
		private System.Windows.Forms.DataGridTextBoxColumn AdrName;
		private System.Windows.Forms.DataGridTextBoxColumn adrTelefonNr;
		private System.Windows.Forms.Button cSpeichern;
		private System.Windows.Forms.Button ButtonOK;
		private System.ComponentModel.Container components = null;

		public Telefonbuch(string i_strPath, string i_strCulture)
		{
			m_strPath = i_strPath;
			m_strCulture = i_strCulture;
			InitializeComponent();
			initList();
		}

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

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Telefonbuch));
			this.addressList = new System.Windows.Forms.DataGrid();
			this.dataGridTableStyle2 = new System.Windows.Forms.DataGridTableStyle();
			this.AdrName = new System.Windows.Forms.DataGridTextBoxColumn();
			this.adrTelefonNr = new System.Windows.Forms.DataGridTextBoxColumn();
			this.ButtonOK = new System.Windows.Forms.Button();
			this.cSpeichern = new System.Windows.Forms.Button();
			this.button3 = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.addressList)).BeginInit();
			this.SuspendLayout();
			// 
			// addressList
			// 
			resources.ApplyResources(this.addressList, "addressList");
			this.addressList.BackgroundColor = System.Drawing.Color.LightGray;
			this.addressList.CaptionVisible = false;
			this.addressList.DataMember = "";
			this.addressList.HeaderForeColor = System.Drawing.SystemColors.ControlText;
			this.addressList.Name = "addressList";
			this.addressList.PreferredColumnWidth = 150;
			this.addressList.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] {
																								 this.dataGridTableStyle2});
			this.addressList.DoubleClick += new System.EventHandler(this.addressList_DoubleClick);
			// 
			// dataGridTableStyle2
			// 
			this.dataGridTableStyle2.DataGrid = this.addressList;
			this.dataGridTableStyle2.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] {
																												   this.AdrName,
																												   this.adrTelefonNr});
			resources.ApplyResources(this.dataGridTableStyle2, "dataGridTableStyle2");
			this.dataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText;
			this.dataGridTableStyle2.MappingName = "AdressTabelle";
			// 
			// AdrName
			// 
			resources.ApplyResources(this.AdrName, "AdrName");
			this.AdrName.Format = "";
			this.AdrName.FormatInfo = null;
			// 
			// adrTelefonNr
			// 
			resources.ApplyResources(this.adrTelefonNr, "adrTelefonNr");
			this.adrTelefonNr.Format = "";
			this.adrTelefonNr.FormatInfo = null;
			// 
			// ButtonOK
			// 
			resources.ApplyResources(this.ButtonOK, "ButtonOK");
			this.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.ButtonOK.Name = "ButtonOK";
			this.ButtonOK.Click += new System.EventHandler(this.ButtonOK_Click);
			// 
			// cSpeichern
			// 
			resources.ApplyResources(this.cSpeichern, "cSpeichern");
			this.cSpeichern.Name = "cSpeichern";
			this.cSpeichern.Click += new System.EventHandler(this.Speichern_Click);
			// 
			// button3
			// 
			resources.ApplyResources(this.button3, "button3");
			this.button3.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.button3.Name = "button3";
			// 
			// Telefonbuch
			// 
			this.AcceptButton = this.ButtonOK;
			resources.ApplyResources(this, "$this");
			this.CancelButton = this.button3;
			this.Controls.Add(this.button3);
			this.Controls.Add(this.cSpeichern);
			this.Controls.Add(this.ButtonOK);
			this.Controls.Add(this.addressList);
			this.Name = "Telefonbuch";
			this.ShowInTaskbar = false;
			this.TopMost = true;
			((System.ComponentModel.ISupportInitialize)(this.addressList)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion

		/// <summary>
		/// Builds a fresh DataSet on each call; the table name must match the grid style's
		/// MappingName for the styles to apply.
		/// </summary>
		private void initList()
		{
			// Create a new Dataset named Adressen.
			DataSet addressDataSet = new DataSet("Adressen");
			
			// Add new DataTable to the DataSet.
			DataTable adressTable = addressDataSet.Tables.Add("AdressTabelle");
			DataRow addressRow;
			string strLine;
			StreamReader FIn;
			string[] FieldHdr;
			try
			{
				FIn  = new System.IO.StreamReader(m_strPath, System.Text.Encoding.Default);
				strLine  = FIn.ReadLine();
				FieldHdr = new string[20];
				FieldHdr = strLine.Split(';');
			
				for(int i = 0; i < FieldHdr.Length; i++)
				{
					adressTable.Columns.Add(FieldHdr[i], typeof(string));
					// Columns from the third on get their own text box style, so they show beside
					// the two styles created in InitializeComponent.
					if(i > 1)
					{
						DataGridTextBoxColumn tb = new DataGridTextBoxColumn();
						tb.HeaderText = FieldHdr[i];
						tb.MappingName = FieldHdr[i];
						dataGridTableStyle2.GridColumnStyles.Add(tb);
					}
				}

				for(int j = 0; FIn.Peek() > -1; j++)
				{
					strLine = FIn.ReadLine();
					string[] FieldVal;
					FieldVal = new string[20];
					FieldVal = strLine.Split(';');
					addressRow = adressTable.NewRow();
					for(int i = 0; i < FieldHdr.Length; i++)
					{
						if(i < FieldVal.Length)
							addressRow[FieldHdr[i]] = FieldVal[i];
						else
							addressRow[FieldHdr[i]] = "";
					}
					adressTable.Rows.Add(addressRow);
				}
				FIn.Close();
			}
			catch(Exception ex)
			{
				FehlerMeldung.Fehler.Meldung(Fehler.Art.Fehler, "TBuchLadeFehler",ex.Message, ex.StackTrace);
				// After a load failure the table gets a column for each grid style not yet present, so the
				// grid can still be edited and saved with a header.
				for(int i = 0; i < dataGridTableStyle2.GridColumnStyles.Count; i++)
					if(!adressTable.Columns.Contains(dataGridTableStyle2.GridColumnStyles[i].HeaderText))
						adressTable.Columns.Add(dataGridTableStyle2.GridColumnStyles[i].HeaderText, typeof(string));
			}

			// Tabelle auf Änderung überwachen
			adressTable.ColumnChanged += new DataColumnChangeEventHandler(Column_Changed);
			adressTable.RowDeleted += new DataRowChangeEventHandler(Row_Deleted);
					
			addressList.DataSource = addressDataSet;
			addressList.DataMember = "AdressTabelle";
			// Disabled after the change handlers are attached, so a freshly loaded list starts
			// with nothing to save.
			cSpeichern.Enabled = false;
		}

		private void Speichern_Click(object sender, System.EventArgs e)
		{
			try
			{
				DataTable adressTable = ((DataSet)(addressList.DataSource)).Tables["AdressTabelle"];
				string strLine = "";
				// Overwrites the file in the encoding it is read with: the column names joined by
				// ';', then one line per row in column order, so columns Name and TelefonNr with
				// one row x, 123 give Name;TelefonNr and x;123.
				StreamWriter FOut = new StreamWriter(m_strPath, false, System.Text.Encoding.Default);

				// Titel rausschreiben
				for (int i = 0; i < adressTable.Columns.Count; i++)
				{	
					strLine = strLine + (i == 0 ? "" : ";") + adressTable.Columns[i].ColumnName;
				}
				FOut.WriteLine(strLine);
						
				// Werte rausschreiben
				for (int i = 0; i < adressTable.Rows.Count; i++)
				{
					strLine = "";
					for (int j = 0; j < adressTable.Columns.Count; j++)
					{
						strLine = strLine + (j == 0 ? "" : ";") + adressTable.Rows[i][j].ToString();
					}
					FOut.WriteLine(strLine);
				}
				FOut.Close();
				// Only a complete write disables saving; after an error the button stays enabled
				// for another try.
				cSpeichern.Enabled = false;
			}
			catch(Exception ex)
			{
				FehlerMeldung.Fehler.Meldung(Fehler.Art.FehlerText, "TBuchSpeicherFehler",ex.Message, ex.StackTrace);
			}
		}

		private void addressList_DoubleClick(object sender, System.EventArgs e)
		{
			DataTable adressTable = ((DataSet)(addressList.DataSource)).Tables["AdressTabelle"];
			DataGridCell thiscell = addressList.CurrentCell;
			CurrencyManager cm = (CurrencyManager)addressList.BindingContext[addressList.DataSource, addressList.DataMember];
			// The grid's new-entry row holds no number.
			if (thiscell.RowNumber >= cm.Count)
				return;
			m_strTelefonNr = ((DataRowView)cm.List[thiscell.RowNumber])[adressTable.Columns.IndexOf("TelefonNr")].ToString();

			string zulässigeZeichen = "0123456789";
			// TrimStart strips leading digits, so anything left means a non-digit occurs: 0301
			// leaves nothing and is taken, 030 1 leaves " 1" and is refused. An empty number also
			// passes.
			if(m_strTelefonNr.TrimStart(zulässigeZeichen.ToCharArray()) != "")
			{
				// Only de, en and fr show a message; other cultures replace the number without
				// one.
				if (m_strCulture == "de")
					MessageBox.Show("Die Telefonnummer enthält unzulässige Zeichen.", "Zenmeto");
				else if (m_strCulture == "en")
					MessageBox.Show("The telephone number contains inadmissible characters.", "Zenmeto");
				else if (m_strCulture == "fr")
					MessageBox.Show("Le numéro de téléphone contient les caractères inadmissibles.", "Zenmeto");

				m_strTelefonNr = " ";
			}

			// Set here because a double-click, unlike the OK button, carries no DialogResult of
			// its own.
			DialogResult = DialogResult.OK;
			Close();
		}

		private void ButtonOK_Click(object sender, System.EventArgs e)
		{
			DataTable adressTable = ((DataSet)(addressList.DataSource)).Tables["AdressTabelle"];
			DataGridCell thiscell = addressList.CurrentCell;
			CurrencyManager cm = (CurrencyManager)addressList.BindingContext[addressList.DataSource, addressList.DataMember];
			// On the grid's new-entry row the dialog closes with a blank number, while the
			// button's DialogResult is still OK.
			if (thiscell.RowNumber >= cm.Count)
			{
				m_strTelefonNr = " ";
				Close();
				return;
			}
			m_strTelefonNr = ((DataRowView)cm.List[thiscell.RowNumber])[adressTable.Columns.IndexOf("TelefonNr")].ToString();

			string zulässigeZeichen = "0123456789";
			if(m_strTelefonNr.TrimStart(zulässigeZeichen.ToCharArray()) != "")
			{
				if (m_strCulture == "de")
					MessageBox.Show("Die Telefonnummer enthält unzulässige Zeichen.", "Zenmeto");
				else if (m_strCulture == "en")
					MessageBox.Show("The telephone number contains inadmissible characters.", "Zenmeto");
				else if (m_strCulture == "fr")
					MessageBox.Show("Le numéro de téléphone contient les caractères inadmissibles.", "Zenmeto");

				m_strTelefonNr = " ";
			}

			Close();
		}

		private void Column_Changed(object sender, DataColumnChangeEventArgs e)
		{
			cSpeichern.Enabled = true;
		}

		private void Row_Deleted(object sender, DataRowChangeEventArgs e)
		{
			cSpeichern.Enabled = true;
		}
	}
}
