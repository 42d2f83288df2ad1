using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Text;
using System.Resources;
using FehlerMeldung;

// Basis Modul für alle Basis Dialoge und Transferfunktionen

namespace BasisModul
{
	/// <summary>
	/// Shared base window for all device dialogs. It shows the raw settings as a tree with a field
	/// table and hosts the transfer. Subclasses hook in by overriding the empty On* methods.
	/// </summary>
	public class BasisDialog : System.Windows.Forms.Form
	{
		protected CIData			m_IData;			// Datenobjekt für Datenanzeige im Resourcebaum
		public System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage PgRohdaten;
		private System.Windows.Forms.TreeView treeView1;
		private System.Windows.Forms.Splitter splitter1;
		public System.Windows.Forms.RichTextBox richTextBox1;
		public System.Windows.Forms.RichTextBox richTextBox2;
		private System.Windows.Forms.Splitter splitter2;
		private System.Windows.Forms.DataGridTextBoxColumn SSite;
		private System.Windows.Forms.DataGridTextBoxColumn SName;
		private System.Windows.Forms.DataGridTextBoxColumn SWert;
		private System.Windows.Forms.DataGridTextBoxColumn SID;
		public System.Windows.Forms.DataGrid dataGrid1;
		public System.Windows.Forms.StatusBar statusBar1;
		private System.Windows.Forms.StatusBarPanel statusBarPanel1;
		private System.Windows.Forms.DataGridTableStyle dataGridTableStyle1;
		private System.Windows.Forms.DataGridTextBoxColumn FeldName;
		private System.Windows.Forms.DataGridTextBoxColumn FeldWert;
		private System.Windows.Forms.DataGridTextBoxColumn ID;
		public BasisModul.Monitor PgMonitor;
		public AutomatenType typ;
		public System.Windows.Forms.PictureBox TransmittingBox;

		public string	m_strDataFile = null;	// speichert das Datenfile
		/// <summary>
		/// Cleared only when a close prompt is answered Yes or No. Cancel, or a close with no
		/// unsaved data, leaves it true.
		/// </summary>
		public bool		m_bActive;				// für Lese-/Schreibthread muss Formular noch aktiv sein
		// Methoden für das Transferobjekt, welches Daten in das Gerät 
		// übertragen kann
		private CTransfer	m_transfer;        
    private System.ComponentModel.IContainer components = null;

		// Konstruktor
		public BasisDialog()
		{
			InitializeComponent();
			m_bActive = true;
			TransmittingBox.Hide ();
		}

		// Initialisieren
		public void init(CIData i_IData, config cfg, string dataFile)
		{
			// typ must be assigned before init runs, because its Name goes into the title bar.
			m_strDataFile = dataFile;
			// Removing the ID column style only hides that column; the ID stays in the data.
			if (!cfg.m_bShowId)	
				dataGridTableStyle1.GridColumnStyles.Remove (ID);
			m_IData = i_IData;
			// The transfer is created before the monitor page, which receives it. Dispose skips
			// stopping it when init was never called.
			m_transfer = new CTransfer(this, PgMonitor);
			PgMonitor.m_bShowLog = cfg.m_bShowLog;
			PgMonitor.initialize(this, m_transfer);
			this.Text = typ.Name + " - " + m_strDataFile;

		}

		#region Von Windows verwalteter Code 
		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(BasisDialog));
            this.TransmittingBox = new System.Windows.Forms.PictureBox();
            this.SSite = new System.Windows.Forms.DataGridTextBoxColumn();
            this.SName = new System.Windows.Forms.DataGridTextBoxColumn();
            this.SWert = new System.Windows.Forms.DataGridTextBoxColumn();
            this.SID = new System.Windows.Forms.DataGridTextBoxColumn();
            this.statusBar1 = new System.Windows.Forms.StatusBar();
            this.statusBarPanel1 = new System.Windows.Forms.StatusBarPanel();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.PgRohdaten = new System.Windows.Forms.TabPage();
            this.dataGrid1 = new System.Windows.Forms.DataGrid();
            this.dataGridTableStyle1 = new System.Windows.Forms.DataGridTableStyle();
            this.FeldName = new System.Windows.Forms.DataGridTextBoxColumn();
            this.FeldWert = new System.Windows.Forms.DataGridTextBoxColumn();
            this.ID = new System.Windows.Forms.DataGridTextBoxColumn();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.treeView1 = new System.Windows.Forms.TreeView();
            this.PgMonitor = new BasisModul.Monitor();
            this.splitter2 = new System.Windows.Forms.Splitter();
            this.richTextBox2 = new System.Windows.Forms.RichTextBox();
            this.richTextBox1 = new System.Windows.Forms.RichTextBox();
            ((System.ComponentModel.ISupportInitialize)(this.TransmittingBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.statusBarPanel1)).BeginInit();
            this.tabControl1.SuspendLayout();
            this.PgRohdaten.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGrid1)).BeginInit();
            this.PgMonitor.SuspendLayout();
            this.SuspendLayout();
            // 
            // TransmittingBox
            // 
            resources.ApplyResources(this.TransmittingBox, "TransmittingBox");
            this.TransmittingBox.Name = "TransmittingBox";
            this.TransmittingBox.TabStop = false;
            // 
            // SSite
            // 
            this.SSite.Format = "";
            this.SSite.FormatInfo = null;
            resources.ApplyResources(this.SSite, "SSite");
            this.SSite.ReadOnly = true;
            // 
            // SName
            // 
            this.SName.Format = "";
            this.SName.FormatInfo = null;
            resources.ApplyResources(this.SName, "SName");
            this.SName.ReadOnly = true;
            // 
            // SWert
            // 
            this.SWert.Format = "";
            this.SWert.FormatInfo = null;
            resources.ApplyResources(this.SWert, "SWert");
            // 
            // SID
            // 
            this.SID.Format = "";
            this.SID.FormatInfo = null;
            resources.ApplyResources(this.SID, "SID");
            this.SID.ReadOnly = true;
            // 
            // statusBar1
            // 
            resources.ApplyResources(this.statusBar1, "statusBar1");
            this.statusBar1.Name = "statusBar1";
            this.statusBar1.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
            this.statusBarPanel1});
            this.statusBar1.ShowPanels = true;
            // 
            // statusBarPanel1
            // 
            resources.ApplyResources(this.statusBarPanel1, "statusBarPanel1");
            // 
            // tabControl1
            // 
            resources.ApplyResources(this.tabControl1, "tabControl1");
            this.tabControl1.Controls.Add(this.PgRohdaten);
            this.tabControl1.Controls.Add(this.PgMonitor);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.SelectedIndexChanged += new System.EventHandler(this.tabControl1_SelectedIndexChanged);
            this.tabControl1.Enter += new System.EventHandler(this.PgRohdaten_VisibleChanged);
            // 
            // PgRohdaten
            // 
            resources.ApplyResources(this.PgRohdaten, "PgRohdaten");
            this.PgRohdaten.Controls.Add(this.dataGrid1);
            this.PgRohdaten.Controls.Add(this.splitter1);
            this.PgRohdaten.Controls.Add(this.treeView1);
            this.PgRohdaten.Name = "PgRohdaten";
            this.PgRohdaten.Enter += new System.EventHandler(this.PgRohdaten_Enter);
            // 
            // dataGrid1
            // 
            resources.ApplyResources(this.dataGrid1, "dataGrid1");
            this.dataGrid1.DataMember = "";
            this.dataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText;
            this.dataGrid1.Name = "dataGrid1";
            this.dataGrid1.ParentRowsForeColor = System.Drawing.SystemColors.ActiveCaption;
            this.dataGrid1.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] {
            this.dataGridTableStyle1});
            // 
            // dataGridTableStyle1
            // 
            this.dataGridTableStyle1.DataGrid = this.dataGrid1;
            this.dataGridTableStyle1.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] {
            this.FeldName,
            this.FeldWert,
            this.ID});
            this.dataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText;
            this.dataGridTableStyle1.MappingName = "ArrayList";
            this.dataGridTableStyle1.RowHeadersVisible = false;
            // 
            // FeldName
            // 
            this.FeldName.Format = "";
            this.FeldName.FormatInfo = null;
            resources.ApplyResources(this.FeldName, "FeldName");
            // 
            // FeldWert
            // 
            this.FeldWert.Format = "";
            this.FeldWert.FormatInfo = null;
            resources.ApplyResources(this.FeldWert, "FeldWert");
            // 
            // ID
            // 
            this.ID.Format = "";
            this.ID.FormatInfo = null;
            resources.ApplyResources(this.ID, "ID");
            // 
            // splitter1
            // 
            resources.ApplyResources(this.splitter1, "splitter1");
            this.splitter1.Name = "splitter1";
            this.splitter1.TabStop = false;
            // 
            // treeView1
            // 
            resources.ApplyResources(this.treeView1, "treeView1");
            this.treeView1.HideSelection = false;
            this.treeView1.ItemHeight = 16;
            this.treeView1.Name = "treeView1";
            this.treeView1.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeView1_AfterSelect);
            // 
            // PgMonitor
            // 
            this.PgMonitor.Controls.Add(this.splitter2);
            this.PgMonitor.Controls.Add(this.richTextBox2);
            this.PgMonitor.Controls.Add(this.richTextBox1);
            resources.ApplyResources(this.PgMonitor, "PgMonitor");
            this.PgMonitor.Name = "PgMonitor";
            // 
            // splitter2
            // 
            resources.ApplyResources(this.splitter2, "splitter2");
            this.splitter2.Name = "splitter2";
            this.splitter2.TabStop = false;
            // 
            // richTextBox2
            // 
            resources.ApplyResources(this.richTextBox2, "richTextBox2");
            this.richTextBox2.Name = "richTextBox2";
            // 
            // richTextBox1
            // 
            resources.ApplyResources(this.richTextBox1, "richTextBox1");
            this.richTextBox1.Name = "richTextBox1";
            // 
            // BasisDialog
            // 
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.TransmittingBox);
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.statusBar1);
            this.Name = "BasisDialog";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Closing += new System.ComponentModel.CancelEventHandler(this.BasisDialog_Closing);
            this.Load += new System.EventHandler(this.BasisDialog_Load);
            ((System.ComponentModel.ISupportInitialize)(this.TransmittingBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.statusBarPanel1)).EndInit();
            this.tabControl1.ResumeLayout(false);
            this.PgRohdaten.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dataGrid1)).EndInit();
            this.PgMonitor.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion
		
		// Applikationseinstiegspunkt.
		[STAThread]
		static void Main() 
		{
		}

		
		// Daten in Datei speichern
        public bool saveData(bool i_bOpenDialog, bool i_bModifiedOnly)
		{
			try
			{
				ResourceManager StringTable_mgr = new ResourceManager("BasisModul.MyMessagesBM",
					 typeof(BasisDialog).Assembly);
				
				// Pending changes are applied only after a Yes, and SetChanges runs before
				// resetChanges. On No they stay pending, and the file is still written below.
				if (m_IData.isChanged())
				{
					if (MessageBox.Show(StringTable_mgr.GetString("strMsgSaveChanges"),StringTable_mgr.GetString("strMsgSaveChangeHeader"),
						MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
					{
						m_IData.SetChanges();
						m_IData.resetChanges();
					}
				}
								
				// The dialog appears on request or when no file is known yet. Cancelling it writes
				// nothing, and the chosen name is not kept in m_strDataFile.
				if (i_bOpenDialog || m_strDataFile  == null)
				{
					SaveFileDialog dlg = new SaveFileDialog();
					dlg.DefaultExt = "dts";
					dlg.Filter = "Daten files (*.dts)|*.dts|All files (*.*)|*.*";
					dlg.FileName = m_strDataFile;
					if (dlg.ShowDialog() == DialogResult.OK)
						m_IData.SaveDataFile(dlg.FileName, i_bModifiedOnly);
				}
				else
				{
						m_IData.SaveDataFile(m_strDataFile, i_bModifiedOnly);
				}
			}
			catch(Exception e)
			{
				// Any failure, including one from the prompt or the file dialog, is reported and
				// returns false.
				Fehler.Meldung(Fehler.Art.SOFTWAREFEHLER, "DTSSchreibFehler", e.Message, e.StackTrace);
				return false;
			}
			return true;
		}

		// Datenanzeige
		public void showData(CIData i_IData)
		{
			m_IData = i_IData;
			
			// Selecting the second node before the first forces AfterSelect for the first node
			// even if it was already selected, so the field table is refilled. With a single node
			// no switch happens.
			if (treeView1.Nodes.Count > 1)
				treeView1.SelectedNode = treeView1.Nodes[1];
			// An empty tree stays unfocused, as in updateTreeView.
			if (treeView1.Nodes.Count > 0)
			{
				treeView1.SelectedNode = treeView1.Nodes[0];
				treeView1.Focus();
			}
		}

		// Daten löschen
		public void clearData()
		{
			// Flushes the field table and lets the subclass take over open edits before the data
			// is cleared.
			performDG1Layout();
			m_IData.ClearAll();
		}

		// Daten des Datenobjektes in string packen
		public void getData(StringBuilder strBuf, bool i_bModifiedOnly)
		{
			// The same flush runs before building the string, so the last edit in the grid is
			// included.
			performDG1Layout();
			m_IData.BuildString(strBuf, i_bModifiedOnly, true);
		}

		// Überschreibung von Dispose, um im Thread möglicherweise
		// noch laufende Übertragung zu anzuhalten
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (m_transfer != null)
				{
					// A running transfer is stopped before the components are released.
					if (m_transfer.getStatus())
						m_transfer.stopTransmit();
				}
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Also wired to the tab control's Enter event.
		/// </summary>
		private void PgRohdaten_VisibleChanged(object sender, System.EventArgs e)
		{
			try
			{
				if (PgRohdaten.Visible && m_IData != null)
					updateTreeView();
			}
			catch(Exception exc)
			{
				Fehler.Meldung(Fehler.Art.VERURSACHTER_FEHLER, "RohdatenBaumFehler", exc.Message, exc.StackTrace);
			}

		}

		private void tabControl1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
		
		}

		private void PgRohdaten_Enter(object sender, System.EventArgs e)
		{
			try
			{
				// On entry the tree is rebuilt only when m_newList is set.
				if (m_IData != null)
				{
					// ist sie schon eingelesen, Rohdatenbaum aktualisieren, sonst nicht
					if (m_IData.m_newList)
						updateTreeView();
				}
			}
			catch(Exception exc)
			{
				Fehler.Meldung(Fehler.Art.VERURSACHTER_FEHLER, "RohdatenBaumFehler", exc.Message, exc.StackTrace);
			}
		}

		// Roh-Datenlist in das Treeview einordnen
		public void updateTreeView()
		{
			// Only long-text entries become nodes, and their m_strValue holds the nesting level. A
			// rise of any size nests one level under the previous node, and a drop to a non-zero
			// level climbs exactly one level. Example: levels 0,1,2,1 give root A, child B and
			// grandchild C, then D as a sibling of B. The first node must have level 0, because
			// actNodes is still null.
			treeView1.BeginUpdate();
			// Unselected first: Mono selects another node of the old data while clearing.
			treeView1.SelectedNode = null;
			treeView1.Nodes.Clear();
			TreeNodeCollection nodes;
			TreeNode actNodes = null;
			int lastLevel = 0;
			int index = 0;

			nodes = treeView1.Nodes;
			// alle Komponenten aus dem ArrayListobjekt durchlaufen
			foreach(DataObj obj in m_IData.Components)
			{
				if(obj.m_iType == (int)EDatenTypen.eTypeLongText)
				{
					TreeNode tn = new TreeNode(obj.m_strName);
					tn.Tag = index;

					// A non-numeric level throws FormatException to the caller.
					int level = Convert.ToInt32(obj.m_strValue);
					if(level > lastLevel)
						nodes = actNodes.Nodes;
					else if(level < lastLevel)
					{
						if(level == 0)
							nodes = treeView1.Nodes;
						else
							nodes = actNodes.Parent.Parent.Nodes;
					}

					nodes.Add(tn);
					actNodes = tn;
					lastLevel = level;
				}
				// Counted for every entry, not just for nodes, so Tag matches the index in
				// m_IData.
				index++;
			}
			// The tree shows the list now, so it is no longer new.
			m_IData.m_newList = false;

			treeView1.EndUpdate();
			// An empty tree throws on Nodes[0], and the catch leaves nothing selected and the tree
			// unfocused: Mono's tree would select on focus a node of the old data.
			try
			{
				treeView1.SelectedNode = treeView1.Nodes[0];
				treeView1.Focus();
			}
			catch
			{
				treeView1.SelectedNode = null;
			}
		}

		// Für einen Eintrag im Baum alle Felder bis zum nächsten Eintrag
		// im Datenfeld anzeigen
		private void showNodeElements(int i_iStartIdx)
		{
			// Collects the fields after a node up to the next long-text entry and leaves out
			// list-long-text entries. A node followed directly by another node shows an empty
			// table.
			ArrayList liste = new ArrayList();

			// alle elemente der Arraylist durchlaufen, bis das nächste Langtext
			// element gefunden wurde. Elemente Typ ListLangText nicht aufnehmen
			for(int i = i_iStartIdx; i < m_IData.Count ; i++)
			{
				if(m_IData[i].m_iType == (int)EDatenTypen.eTypeLongText)
					break;
				if(m_IData[i].m_iType != (int)EDatenTypen.eTypeListLongText)
					liste.Add(m_IData[i]);
			}

			// The table style's MappingName "ArrayList" matches the bound ArrayList, so its column
			// styles apply.
			dataGrid1.SetDataBinding(liste, "");
		}

		private void treeView1_AfterSelect(object sender, System.Windows.Forms.TreeViewEventArgs e)
		{
			try
			{
				// Tag holds the node's own index, so its fields start at the next entry.
				int i_iIndex = (int)(e.Node.Tag);
                dataGrid1.CaptionText = ((DataObj)m_IData[i_iIndex]).m_strName;
					showNodeElements(i_iIndex + 1);
			}
			catch(Exception exc)
			{
				Fehler.Meldung(Fehler.Art.VERURSACHTER_FEHLER, "RohdatenBaumFehler", exc.Message, exc.StackTrace);
			}
		}

		// alle Fenster schließen
		private void BasisDialog_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			try
			{
				// Flushed first so that an edit still open in the grid counts for isDataSaved.
				performDG1Layout();

				if (m_IData.isDataSaved() == false)
				{
					ResourceManager StringTable_mgr = new ResourceManager("BasisModul.MyMessagesBM",
						typeof(BasisDialog).Assembly);
					DialogResult result = MessageBox.Show(StringTable_mgr.GetString("strMsgSaveData"), StringTable_mgr.GetString("strMsgStopConfig"),
						MessageBoxButtons.YesNoCancel); 

					switch (result)
					{
						case DialogResult.Yes:
							// Cleared before saving so that running read and write threads see the
							// form closing. A failed save is reported, and the window stays open.
							m_bActive = false;
							if (!saveData(false, false))
							{
								m_bActive = true;
								e.Cancel = true;
							}
							break;
						case DialogResult.No:
							m_bActive = false;
							break;
						case DialogResult.Cancel: 
							// Only Cancel keeps the window open.
							e.Cancel = true;
							break;
					}
				}
			}
			catch(Exception exc)
			{
				// An error here leaves e.Cancel untouched, so the window closes.
				Fehler.Meldung(Fehler.Art.VERURSACHTER_FEHLER, "", exc.Message, exc.StackTrace);
			}

		}

		private void RBasisDialog_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			try
			{
				m_bActive = false;
			}
			catch(Exception exc)
			{
				Fehler.Meldung(Fehler.Art.VERURSACHTER_FEHLER, "", exc.Message, exc.StackTrace);
			}

		}

		/// <summary>
		/// virtuelle Funktionen für die entsprechenden Aktionen, die
		/// auf den Forms für Menübuttonaktionen gerufen werden
		/// </summary>
		// Daten aus Datei öffnen
		public virtual void OnDataOpened() {} 
		// neue Datenkonfiguration
		public virtual void OnDataNew() {} 
		// Änderungen im Gerät vornehmen
		public virtual void OnDataChangeSave() {}
		// Hilfe - hier für alle VB-Schalter den aktuellen Hilfetext öffnen
		public virtual void OnHelp() {}
		// Drucken des aktuellen Formates 
		public virtual void OnPrint() {}
		// Default-Einstellungen des Gerätes
		public virtual void OnDefault(){}
		// Einlesen der aktuellen Datenkonfiguration vom Gerät
		public virtual void OnReceiveStart(){}
		// Datenkonfigurationswerte löschen
		public virtual void OnClearData(){}
		// Starten der Datenübertragung für alle veränderten Werte an das Gerät
		public virtual void OnTransmitStart(){}
		// Übertragen der veränderten Daten an das Gerät
		public virtual void OnTransmit(){}
		// Unterbrechen bzw. Beenden der seriellen Schnittstelle
		public virtual void OnIOBreak(){}
		// Starten des Daten-Einlesen-Threads
		public virtual void OnReceive(){}
		// Daten im tabular Format anzeigen
		public virtual void OnDataShow(){}
		// Daten in Baumform exportieren
		public virtual void OnDataExport(){}
		// Möglichkeit, einen Dialog anzuspringen, in dem bestimmte Modi
		// eingestellt werden können
		public virtual void OnMode(){}
		// veränderter Country Code aus dem Comboboxauswahlfeld
		public virtual void OnCountryCode(string i_strCountry){}

		// Im Transferobjekt wird ermittelt, ob das Gerät gerade Daten simmt.
		public CTransfer transfer
		{
			get {return m_transfer;}
		}

		// in der Baumanzeige ist der letzte Eintrag Cursor im Textbox 
		// wird nicht aktualisiert, deshalb aktualisieren
		public void performDG1Layout()
		{
			// Every call also logs and runs the subclass's OnDataChangeSave. clearData, getData
			// and closing rely on that.
			dataGrid1.PerformLayout();
			if (dataGrid1.DataSource != null)
				dataGrid1.EndEdit(dataGridTableStyle1.GridColumnStyles[dataGrid1.CurrentCell.ColumnNumber], dataGrid1.CurrentRowIndex, false);
			PgMonitor.CommandLog("Geändete Daten werden gespeichert - OnDataChangeSave");
			OnDataChangeSave();
		}
		// vom Anmeldedialog übernommen
		// um vom Dialog auf das Objekt zugreifen zu können
		public CIData getDataObj()
		{
			return m_IData;
		}
		// Typinformationen zu einem Gerät
		public AutomatenType getTyp()
		{
			return typ;
		}
		// Weiterentwicklung bei der geänderten Variantenbezeichnung
		// Die Variante in der Variantenliste zeigt auf ein Struct entsprechend
		// bisheringer Bezeichnung
		public int getVariante()
		{
			// im Hintergrund auch interne Variantenbezeichnung setzen
			int iVariante = 0;
			// Returns 0 when there is no "Variante" entry. Otherwise the stored value is replaced
			// by the text from typ, written directly so m_bModified is not set.
			if (m_IData["Variante"] != null)
			{
				string variante = typ.getVariantenText(m_IData["Variante"].m_strValue);
				iVariante = typ.getVariantenIdx(variante);
				m_IData["Variante"].m_strValue = variante;
			}
			return iVariante;
		}

        private void BasisDialog_Load(object sender, System.EventArgs e)
        {

        }
	}
}
