/*
 * A modal dialog that lets the user pick an upload file and the module it is meant for. On load it
 * fills the module list from resource strings, reads the last used path from the config and, if
 * that file still exists, preselects a module from its extension. Browsing to a new file writes
 * its path back to the config, so the next opening starts from it. The list's selection is
 * mirrored into m_iModuleIndex. The OK click and the Closing handler together keep the dialog open
 * until a file and a module are set. The caller then reads FileName, Module and Category.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;
using System.Globalization;
using System.Data;
using System.IO;

using BasisModul;
using FehlerMeldung;

namespace MDIFrame
{
	#region Upload Class
	public class Upload : System.Windows.Forms.Form
	{
		#region Member Variables
		/// <summary>
		/// Module indexes follow the order in which Upload_Load adds the list items: remote
		/// control, control, display, printer.
		/// </summary>
		private const int IDX_REMOTE	= 0;
		private const int IDX_CTRL		= 1;
		private const int IDX_DISPLAYMOD = 2;			// Module (Category) List-Indexes
		private const int IDX_PRINTER	 = 3;
	
		private const int IDX_EEPROM	= 0;
		private const int IDX_DISPLAY	= 1;
		private const int IDX_BITMAP	= 2;
		private const int IDX_EEPROMTIME = 3;

		private System.Windows.Forms.TextBox	textBoxFileName;
		private System.Windows.Forms.Button		buttonOpenFile;
		private System.Windows.Forms.GroupBox	groupBoxFile;
		private System.Windows.Forms.GroupBox	groupBoxModule;
		private System.Windows.Forms.OpenFileDialog openUploadFileDialog;
		private System.Windows.Forms.ListBox	listBoxModule;
		private System.Windows.Forms.Button buttonOK;
		protected System.Resources.ResourceManager	m_uploadRM;
		protected string							m_strFileName;
		protected BasisModul.config					m_uploadCfg;
		protected int								m_iModuleIndex;	// Which module is calibrate?
		protected int								m_iCatIndex;	// is the task eeprom upload?
		protected bool								m_bDataIsValid;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.Windows.Forms.Button buttonCancel;
		private System.ComponentModel.Container components = null;
		#endregion

		#region Constructor & Destructor
		public Upload(BasisModul.config i_cfg, System.Resources.ResourceManager i_rm)
		{
			InitializeComponent();			
			m_uploadCfg			= i_cfg;
			m_uploadRM			= i_rm;
			// -1 means nothing chosen, matching ListBox.SelectedIndex when no item is selected.
			m_iModuleIndex		= -1;
			m_iCatIndex			= -1;
			// Starts as false: OK closes only once buttonOK_Click has found the input valid.
			m_bDataIsValid = false;
		} // Constructor
		#endregion

		#region Public Properties
		public string FileName
		{
			// Null when no existing file has been loaded or chosen.
			get { return m_strFileName; }
		}

		public int Module
		{
			// An index into the module list as ordered by the IDX_ constants, or -1 when no module
			// is selected.
			get { return m_iModuleIndex; }
		}

		public int Category
		{
			get { return m_iCatIndex;	 }
		}
		#endregion
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if ( components != null )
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Upload));
            this.textBoxFileName = new System.Windows.Forms.TextBox();
            this.buttonOpenFile = new System.Windows.Forms.Button();
            this.groupBoxFile = new System.Windows.Forms.GroupBox();
            this.groupBoxModule = new System.Windows.Forms.GroupBox();
            this.listBoxModule = new System.Windows.Forms.ListBox();
            this.openUploadFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.buttonOK = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.groupBoxFile.SuspendLayout();
            this.groupBoxModule.SuspendLayout();
            this.SuspendLayout();
            // 
            // textBoxFileName
            // 
            resources.ApplyResources(this.textBoxFileName, "textBoxFileName");
            this.textBoxFileName.Name = "textBoxFileName";
            // 
            // buttonOpenFile
            // 
            resources.ApplyResources(this.buttonOpenFile, "buttonOpenFile");
            this.buttonOpenFile.Name = "buttonOpenFile";
            this.buttonOpenFile.Click += new System.EventHandler(this.buttonOpenFile_Click);
            // 
            // groupBoxFile
            // 
            resources.ApplyResources(this.groupBoxFile, "groupBoxFile");
            this.groupBoxFile.Controls.Add(this.buttonOpenFile);
            this.groupBoxFile.Name = "groupBoxFile";
            this.groupBoxFile.TabStop = false;
            // 
            // groupBoxModule
            // 
            resources.ApplyResources(this.groupBoxModule, "groupBoxModule");
            this.groupBoxModule.Controls.Add(this.listBoxModule);
            this.groupBoxModule.Name = "groupBoxModule";
            this.groupBoxModule.TabStop = false;
            // 
            // listBoxModule
            // 
            resources.ApplyResources(this.listBoxModule, "listBoxModule");
            this.listBoxModule.Name = "listBoxModule";
            this.listBoxModule.SelectedIndexChanged += new System.EventHandler(this.listBoxModule_SelectedIndexChanged);
            // 
            // openUploadFileDialog
            // 
            resources.ApplyResources(this.openUploadFileDialog, "openUploadFileDialog");
            // 
            // buttonOK
            // 
            resources.ApplyResources(this.buttonOK, "buttonOK");
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Name = "buttonCancel";
            // 
            // Upload
            // 
            this.AcceptButton = this.buttonOK;
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.groupBoxModule);
            this.Controls.Add(this.textBoxFileName);
            this.Controls.Add(this.groupBoxFile);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Upload";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Closing += new System.ComponentModel.CancelEventHandler(this.Upload_Closing);
            this.Load += new System.EventHandler(this.Upload_Load);
            this.groupBoxFile.ResumeLayout(false);
            this.groupBoxModule.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion

		#region Methods
		#region Form Methods
		private void Upload_Load(object sender, System.EventArgs e)
		{
			// Refill module listbox ( not necessary in design mode )
			listBoxModule.Items.Clear();
			// The same resource keys are used as SelectedItem values in
			// SetModuleAndCategoryListBox, so the strings must match exactly for a preselection to
			// find its item.
			listBoxModule.Items.Add( m_uploadRM.GetString( "strModuleRemoteCtrl" ) );
			listBoxModule.Items.Add( m_uploadRM.GetString( "strModuleCtrl") );
			listBoxModule.Items.Add( m_uploadRM.GetString( "strModuleDisplay") );
			listBoxModule.Items.Add( m_uploadRM.GetString( "strModulePrinter") );
			// Laden des letzen Uploadfile Pfades
			m_strFileName = m_uploadCfg.getSetting("UploadFile");
			// File.Exists is also false for a null or empty path, so a missing setting takes the
			// else branch.
			if ( System.IO.File.Exists( m_strFileName ) )
			{
				// Exec file seems to exist
				textBoxFileName.Text = m_strFileName;
				SetModuleAndCategoryListBox( m_strFileName );
			}
			else 
			{
				// Clearing the path makes OK reject the input until a file is chosen, and keeps
				// buttonOpenFile_Click from using a stale folder.
				m_strFileName = null;
				listBoxModule.SelectedIndex = -1;
			}
		}

		private void buttonOpenFile_Click(object sender, System.EventArgs e)
		{
			string[] pStrFilter = new string[2];
			// The first entry ends in '|', so joining the two entries in the loop below yields one
			// valid four-part filter string.
			pStrFilter[0] = "All uploadfiles (*.rem;*.pat;*.gkm;*.mpm;*.prt;*.eeb;*.btb;*.bin;*.eep2;*.bin2)|*.rem;*.pat;*.gkm;*.mpm;*.prt;*.eeb;*.btb;*.bin;*.eep2;*.bin2|";
			pStrFilter[1] = "All files (*.*)|*.*";

			string strFilter = "";
			foreach( string filter in pStrFilter )
			{
				strFilter += filter;
			}
			openUploadFileDialog.Filter = strFilter;
			if ( m_strFileName != null )
			{
				// The start folder is the folder of the remembered path.
				openUploadFileDialog.InitialDirectory = Path.GetDirectoryName( m_strFileName );
			}

			if ( openUploadFileDialog.ShowDialog() == DialogResult.OK )
			{
				// Only an existing file replaces the current path; otherwise the earlier choice
				// and the config stay as they were.
				if ( File.Exists( openUploadFileDialog.FileName ) ) 
				{
					m_strFileName = openUploadFileDialog.FileName;
					textBoxFileName.Text = m_strFileName;
					// Saved at once, so the path is remembered even if the dialog is then
					// cancelled.
					m_uploadCfg.saveSetting( "UploadFile", m_strFileName );
					SetModuleAndCategoryListBox( m_strFileName );
				}
			}
		}
		#endregion

		
		/// <summary>
		/// searches file extension and selects the right module 
		/// </summary>
		/// <param name="i_strFileName">selected file name</param>
		private void SetModuleAndCategoryListBox( string i_strFileName )
		{
			// Takes the text after the last dot, for example "fw.Bin2" gives "Bin2". A name
			// without a dot gives LastIndexOf -1, so the whole name is used.
			string l_strExtension = i_strFileName.Substring( i_strFileName.LastIndexOf('.')+1, (i_strFileName.Length - i_strFileName.LastIndexOf('.')-1) );
			// An empty culture name with no user overrides gives invariant lowercasing, so "REM"
			// and "rem" match alike under any locale.
			switch ( l_strExtension.ToLower(new System.Globalization.CultureInfo( "", false ) ) )
			{
				case "rem":
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleRemoteCtrl" );
					break;	
				case "pat":
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleCtrl");
					break;
				case "gkm":
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleCardReader");
					break;
				case "mpm":
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleCoin");
					break;
				case "prt":
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModulePrinter");
					break;
		
				case "eep": // eeprom data file from eetemp32 V1.22
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				case "btb": // *.btb from chipgen
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				case "bin": // xxx.bin
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				case "xxx": // xxx.xxx
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				case "eep2": // eep2file from eetemp32
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				case "bin2": // bin2file from makebin2
					listBoxModule.SelectedItem = m_uploadRM.GetString( "strModuleDisplay" );
					break;
				default:
					// An unknown extension clears the selection, so the user must pick a module by
					// hand before OK is accepted.
					listBoxModule.SelectedIndex = -1;
					break;
			} // switch
			// Read back here because SelectedIndexChanged does not fire when the selection is
			// already the one being set.
			m_iModuleIndex = listBoxModule.SelectedIndex;
		}

		private void listBoxCategory_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			m_iModuleIndex = listBoxModule.SelectedIndex;
		}

		private void listBoxModule_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			m_iModuleIndex = listBoxModule.SelectedIndex;
		}

		private void buttonOK_Click(object sender, System.EventArgs e)
		{
			// Rejected when no module is chosen, when no file is set, or when the display module
			// is chosen without a category.
			if( m_iModuleIndex == -1 || ( m_iModuleIndex == IDX_DISPLAYMOD && m_iCatIndex == -1 ) ||
				 m_strFileName == null )
			{
				MessageBox.Show( m_uploadRM.GetString( "strMsgUpload" ), "Sielector");
				m_bDataIsValid = false;
			}
			else
				m_bDataIsValid = true;
			// Mono runs Closing when the button hands on its DialogResult, before this handler; so the
			// result is set again here, once the input is known to be valid.
			if( m_bDataIsValid ) DialogResult = DialogResult.OK;
		}

		/// <summary>
		/// OK has DialogResult.OK, so clicking it closes the form. A close with OK is cancelled
		/// while the input is not found valid; Cancel and the window's close box are never blocked.
		/// </summary>
		private void Upload_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if( DialogResult == DialogResult.OK && !m_bDataIsValid )
				e.Cancel = true;
		}
		#endregion
	}
	#endregion
}
