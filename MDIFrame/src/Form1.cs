/*
 * Runs the main MDI window of a configuration and transfer tool for machine data. The constructor
 * loads the configuration and the message resources, sets the UI culture, builds the controls and
 * computes two CRC values. Menu and toolbar clicks go through two dispatchers to the File* and
 * other action methods. Those methods create BasisDialog children by reflection, fill them from a
 * CIData object and set up each child's CTransfer from the interface, port, baud and phone
 * controls. m_dataObj is shared state: it is replaced when a document is created and re-pointed to
 * the active child's data on MdiChildActivate. Most actions first repeat the dongle check and the
 * comparison of uiCrc32Calc with uiCrc32File, and exit the application if either fails.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using FehlerMeldung;
using BasisModul;
namespace MDIFrame
{
	/// <summary>
	/// Summary description for MDIParent.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.MainMenu mainMenu1;
		private System.Windows.Forms.ToolBar toolBar1;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.MenuItem menuItemFile;
		private System.Windows.Forms.MenuItem menuItemNew;
		private System.Windows.Forms.MenuItem menuItemOpen;
		private System.Windows.Forms.MenuItem menuItemClose;
		private System.Windows.Forms.MenuItem menuItemSave;
		private System.Windows.Forms.MenuItem menuItemSaveAs;
		private System.Windows.Forms.MenuItem menuItemAction;
		private System.Windows.Forms.MenuItem menuItemReceive;
		private System.Windows.Forms.MenuItem menuItemWindow;
		private System.Windows.Forms.ToolBarButton newButton;
		private System.Windows.Forms.ToolBarButton saveButton;
		private System.Windows.Forms.ToolBarButton openButton;
		private System.Windows.Forms.ToolBarButton transmitButton;
		private System.Windows.Forms.ToolBarButton receiveButton;
		private System.Windows.Forms.ToolBarButton helpButton;
		private System.Windows.Forms.ToolBarButton SeparatorButton1;
		private System.Windows.Forms.ToolBarButton SeparatorButton2;
		private System.ComponentModel.IContainer components;
        /// <summary>
        /// Holds the ports of the protocol chosen in InOutInterface; updatePortSelection rebuilds
        /// it, and a change saves its index under "Port" plus the protocol index.
        /// </summary>
        private System.Windows.Forms.ComboBox Port;
		/// <summary>
		/// Gets one entry per configured protocol, in m_config.m_Protocolls order, so its
		/// SelectedIndex is also the index into that list and the suffix of the saved "Port" and
		/// "BaudRate" keys.
		/// </summary>
		private System.Windows.Forms.ComboBox InOutInterface;
		private System.Windows.Forms.ToolBarButton transmitModifiedButton;
		private System.Windows.Forms.ToolBarButton SeperatorButton;
		/// <summary>
		/// Public so that Main can read m_bErrors and run the dongle check after construction.
		/// </summary>
		public config m_config;
		/// <summary>
		/// Stays null when the constructor returns early because the configuration reported errors.
		/// </summary>
		public BasisModul.Monitor PgMonitor;
        private System.Windows.Forms.MenuItem menuItemTransmit;
        private System.Windows.Forms.MenuItem menuItemTransmitModified;
		private System.Windows.Forms.MenuItem menuItemPrint;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.ToolBarButton defaultButton;
        private System.Windows.Forms.ToolBarButton SeparatorButton3;
        private System.Windows.Forms.MenuItem menuItemInfo;
		/// <summary>
		/// Passed to CCrc32.uiGetCRC32 in the constructor; bytes 4 to 7 are read back afterwards to
		/// form uiCrc32File.
		/// </summary>
		byte[] m_i8CRC32 = {0xfe,0x33,0x10,0x8a,0xd1,0x73,0xd5,0x0a};
		private Info infoDialog;
		/// <summary>
		/// Set to 0 when the CRC computation throws; every check of the pair treats 0 in either
		/// value, or any difference between the two, as a CRC error and exits.
		/// </summary>
		uint uiCrc32Calc = 0;
		uint uiCrc32File = 0;
        private System.Windows.Forms.MenuItem menuItemh;
        private System.Windows.Forms.MenuItem menuItemHelp;
		private System.Windows.Forms.ToolBarButton printButton;
		private System.Windows.Forms.ToolBarButton stopTransferButton;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem8;
		private System.Windows.Forms.ToolBarButton previewButton;
		private System.Windows.Forms.ToolBarButton exportButton;
		private System.Windows.Forms.MenuItem menuItemExport;
		private System.Windows.Forms.MenuItem menuItemPreview;
		private System.Windows.Forms.MenuItem menuItemUpdate;
		private System.Windows.Forms.ToolBarButton SeparatorButton4;
		private System.Windows.Forms.ToolBarButton updateButton;
		private System.Windows.Forms.ComboBox cTelefonnr;
		private System.Windows.Forms.Button cTelefonbuch;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.MenuItem menuItemMode;
		private System.Windows.Forms.ToolBarButton receiveDeleteButton;
		private System.Windows.Forms.MenuItem menuItemReceiveDelete;
        private System.Windows.Forms.MenuItem menuItem5;
		private System.Windows.Forms.MenuItem menuItemDeutsch;
		private System.Windows.Forms.MenuItem menuItemEnglish;
		/// <summary>
		/// Data of the current document; replaced by a new CIData in New, Open, Receive, Update and
		/// Monitor, and re-pointed to the active child's data in Form1_MdiChildActivate, so it
		/// reflects the child created or activated last.
		/// </summary>
		CIData m_dataObj;
		private const int MAX_TEL_HISTORY = 10;
		/// <summary>
		/// Read from address.csv in the base path; fills cTelefonnr for the remote protocol and is
		/// reloaded after the phone book dialog closes.
		/// </summary>
		private TelefonList m_TelefonList;
		/// <summary>
		/// Reads the localized message strings (titles, confirmation texts) from this assembly's
		/// MDIFrame.MyMessages resources.
		/// </summary>
		public System.Resources.ResourceManager m_rm;
		private System.Windows.Forms.ComboBox comboBoxBaud;
		private System.Windows.Forms.ToolBarButton MonitorButton;
		private System.Windows.Forms.ToolBarButton SeparatorButton5;
		private System.Windows.Forms.MenuItem menuItemSaveChanges;
		private System.Windows.Forms.MenuItem menuItem7;
		private System.Windows.Forms.MenuItem menuItem9;
		private System.Windows.Forms.MenuItem menuItem10;
		private System.Windows.Forms.MenuItem menuItem11;
		private System.Windows.Forms.MenuItem menuItemDefaults;
		private System.Windows.Forms.MenuItem menuItem12;
		private System.Windows.Forms.MenuItem menuItem13;
		private System.Windows.Forms.MenuItem menuItemStopTransfer;
		private System.Windows.Forms.MenuItem menuItem6;
		private System.Windows.Forms.MenuItem menuItemMonitor;
		private System.Windows.Forms.MenuItem menuItemLog;
		private System.Windows.Forms.MenuItem menuItemMonHex;
		private System.Windows.Forms.MenuItem menuItemMonAscii;
		private System.Windows.Forms.MenuItem menuItemMonAus;
		private System.Windows.Forms.MenuItem menuItem15;
		private System.Windows.Forms.MenuItem menuItemSecurity;
		private System.Windows.Forms.MenuItem menuItem16;

		private VersiInfo vinfo;


		public Form1()
		{
			// The resource manager is bound to the assembly this form type lives in, so the
			// MyMessages resources must be embedded there.
			System.Reflection.Assembly  myAssembly = this.GetType().Assembly;
			
			m_rm = new System.Resources.ResourceManager("MDIFrame.MyMessages",myAssembly);

			// If the configuration reports errors, construction stops here with PgMonitor, the
			// controls and both CRC values unset; Main checks m_bErrors before running the form.
			m_config = new config();
			if(m_config.m_bErrors) return;   // Errors (Configfiles not found);
			PgMonitor =new BasisModul.Monitor();

			// The UI culture must be set before InitializeComponent, because ApplyResources picks
			// the localized texts and layout by the current UI culture; a language chosen in the
			// menu therefore only shows after a restart.
			CultureInfo ci = new CultureInfo(m_config.m_strCulture);
			Thread.CurrentThread.CurrentUICulture = ci;

			//
			// Für die Unterstützung des Windows Forms-Designers erforderlich
			//
			InitializeComponent();
			infoDialog = new Info();
			// The phone list and the phone book dialog both read the same address.csv under
			// m_config.m_BasePath.
			m_TelefonList = new TelefonList(m_config.m_BasePath + "\\address.csv");

			// init fills the interface, port, baud and phone controls, so it needs both the
			// controls from InitializeComponent and m_TelefonList.
			init();

			vinfo = new VersiInfo();

			// The title depends on the version type: Full and Test have their own texts, Test adds
			// the end date in short date format ("d"), and any other type gets the free title; the
			// version string is appended in all cases.
			if(m_config.m_iTestVersion == config.VersionType.Full)
                this.Text = m_rm.GetString("strTitleFull");
			else if(m_config.m_iTestVersion == config.VersionType.Test)
				this.Text = m_rm.GetString("strTitleTest") + " " + m_config.m_testEndDate.ToString("d") + ")" ; 
			else
                this.Text = m_rm.GetString("strTitleFree");
			
			this.Text = this.Text + " " + m_config.m_Version;

			// The process command line is trimmed of quotes, backslashes and spaces at both ends
			// only, so a line such as "\"C:\\app\\x.exe\" " becomes C:\app\x.exe; the result is
			// given to the CCrc32 constructor.
			string strCommandLine = System.Environment.CommandLine;
			string remove = "\"\\ ";
			strCommandLine = strCommandLine.Trim(remove.ToCharArray());
			CCrc32 checksum = new CCrc32(strCommandLine);

			try {
				// A failure here is reported and leaves uiCrc32Calc at 0, which makes every later
				// CRC comparison fail.
				uiCrc32Calc = checksum.uiGetCRC32(m_i8CRC32);
			}
				
			catch(Exception e) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler", e.Message, e.StackTrace);
				uiCrc32Calc = 0;
			}
			// Builds a little-endian uint from bytes 4 to 7: byte 7 becomes the high byte and byte
			// 4 the low byte, so bytes 4..7 of 0x01,0x02,0x03,0x04 would give 0x04030201.
			uiCrc32File = (uint)(m_i8CRC32[7] << 24 | m_i8CRC32[6] << 16 | m_i8CRC32[5] << 8 | m_i8CRC32[4]);
		}


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components holds the menu and image list created with it in InitializeComponent;
			// they are released only on an explicit dispose, not from the finalizer.
			if( disposing )
			{
				if (components != null) 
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
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.mainMenu1 = new System.Windows.Forms.MainMenu(this.components);
			this.menuItemFile = new System.Windows.Forms.MenuItem();
			this.menuItemNew = new System.Windows.Forms.MenuItem();
			this.menuItemOpen = new System.Windows.Forms.MenuItem();
			this.menuItemClose = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.menuItemSave = new System.Windows.Forms.MenuItem();
			this.menuItemSaveAs = new System.Windows.Forms.MenuItem();
			this.menuItemSaveChanges = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.menuItemExport = new System.Windows.Forms.MenuItem();
			this.menuItem8 = new System.Windows.Forms.MenuItem();
			this.menuItemPreview = new System.Windows.Forms.MenuItem();
			this.menuItemPrint = new System.Windows.Forms.MenuItem();
			this.menuItemAction = new System.Windows.Forms.MenuItem();
			this.menuItemReceive = new System.Windows.Forms.MenuItem();
			this.menuItemReceiveDelete = new System.Windows.Forms.MenuItem();
			this.menuItem11 = new System.Windows.Forms.MenuItem();
			this.menuItemTransmit = new System.Windows.Forms.MenuItem();
			this.menuItemTransmitModified = new System.Windows.Forms.MenuItem();
			this.menuItem13 = new System.Windows.Forms.MenuItem();
			this.menuItemStopTransfer = new System.Windows.Forms.MenuItem();
			this.menuItem12 = new System.Windows.Forms.MenuItem();
			this.menuItemDefaults = new System.Windows.Forms.MenuItem();
			this.menuItem4 = new System.Windows.Forms.MenuItem();
			this.menuItemUpdate = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.menuItemMode = new System.Windows.Forms.MenuItem();
			this.menuItem5 = new System.Windows.Forms.MenuItem();
			this.menuItemDeutsch = new System.Windows.Forms.MenuItem();
			this.menuItemEnglish = new System.Windows.Forms.MenuItem();
			this.menuItemWindow = new System.Windows.Forms.MenuItem();
			this.menuItem7 = new System.Windows.Forms.MenuItem();
			this.menuItem9 = new System.Windows.Forms.MenuItem();
			this.menuItem10 = new System.Windows.Forms.MenuItem();
			this.menuItem6 = new System.Windows.Forms.MenuItem();
			this.menuItemLog = new System.Windows.Forms.MenuItem();
			this.menuItem15 = new System.Windows.Forms.MenuItem();
			this.menuItemSecurity = new System.Windows.Forms.MenuItem();
			this.menuItem16 = new System.Windows.Forms.MenuItem();
			this.menuItemMonitor = new System.Windows.Forms.MenuItem();
			this.menuItemMonHex = new System.Windows.Forms.MenuItem();
			this.menuItemMonAscii = new System.Windows.Forms.MenuItem();
			this.menuItemMonAus = new System.Windows.Forms.MenuItem();
			this.menuItemh = new System.Windows.Forms.MenuItem();
			this.menuItemHelp = new System.Windows.Forms.MenuItem();
			this.menuItemInfo = new System.Windows.Forms.MenuItem();
			this.toolBar1 = new System.Windows.Forms.ToolBar();
			this.newButton = new System.Windows.Forms.ToolBarButton();
			this.openButton = new System.Windows.Forms.ToolBarButton();
			this.saveButton = new System.Windows.Forms.ToolBarButton();
			this.exportButton = new System.Windows.Forms.ToolBarButton();
			this.SeperatorButton = new System.Windows.Forms.ToolBarButton();
			this.previewButton = new System.Windows.Forms.ToolBarButton();
			this.printButton = new System.Windows.Forms.ToolBarButton();
			this.SeparatorButton1 = new System.Windows.Forms.ToolBarButton();
			this.receiveButton = new System.Windows.Forms.ToolBarButton();
			this.receiveDeleteButton = new System.Windows.Forms.ToolBarButton();
			this.transmitButton = new System.Windows.Forms.ToolBarButton();
			this.transmitModifiedButton = new System.Windows.Forms.ToolBarButton();
			this.stopTransferButton = new System.Windows.Forms.ToolBarButton();
			this.SeparatorButton2 = new System.Windows.Forms.ToolBarButton();
			this.defaultButton = new System.Windows.Forms.ToolBarButton();
			this.SeparatorButton3 = new System.Windows.Forms.ToolBarButton();
			this.updateButton = new System.Windows.Forms.ToolBarButton();
			this.SeparatorButton4 = new System.Windows.Forms.ToolBarButton();
			this.MonitorButton = new System.Windows.Forms.ToolBarButton();
			this.SeparatorButton5 = new System.Windows.Forms.ToolBarButton();
			this.helpButton = new System.Windows.Forms.ToolBarButton();
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
			this.Port = new System.Windows.Forms.ComboBox();
			this.InOutInterface = new System.Windows.Forms.ComboBox();
			this.cTelefonnr = new System.Windows.Forms.ComboBox();
			this.cTelefonbuch = new System.Windows.Forms.Button();
			this.comboBoxBaud = new System.Windows.Forms.ComboBox();
			this.SuspendLayout();
			// 
			// mainMenu1
			// 
			this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.menuItemFile,
																					  this.menuItemAction,
																					  this.menuItem5,
																					  this.menuItemWindow,
																					  this.menuItem6,
																					  this.menuItemh});
			resources.ApplyResources(this.mainMenu1, "mainMenu1");
			// 
			// menuItemFile
			// 
			this.menuItemFile.Index = 0;
			this.menuItemFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						 this.menuItemNew,
																						 this.menuItemOpen,
																						 this.menuItemClose,
																						 this.menuItem2,
																						 this.menuItemSave,
																						 this.menuItemSaveAs,
																						 this.menuItemSaveChanges,
																						 this.menuItem3,
																						 this.menuItemExport,
																						 this.menuItem8,
																						 this.menuItemPreview,
																						 this.menuItemPrint});
			this.menuItemFile.Click += new System.EventHandler(this.menuItemFile_Click);
			this.menuItemFile.Popup += new System.EventHandler(this.File_Popup);
			resources.ApplyResources(this.menuItemFile, "menuItemFile");
			// 
			// menuItemNew
			// 
			this.menuItemNew.Index = 0;
			this.menuItemNew.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemNew, "menuItemNew");
			// 
			// menuItemOpen
			// 
			this.menuItemOpen.Index = 1;
			this.menuItemOpen.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemOpen, "menuItemOpen");
			// 
			// menuItemClose
			// 
			this.menuItemClose.Index = 2;
			this.menuItemClose.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemClose, "menuItemClose");
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 3;
			resources.ApplyResources(this.menuItem2, "menuItem2");
			// 
			// menuItemSave
			// 
			this.menuItemSave.Index = 4;
			this.menuItemSave.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemSave, "menuItemSave");
			// 
			// menuItemSaveAs
			// 
			this.menuItemSaveAs.Index = 5;
			this.menuItemSaveAs.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemSaveAs, "menuItemSaveAs");
			// 
			// menuItemSaveChanges
			// 
			this.menuItemSaveChanges.Index = 6;
			this.menuItemSaveChanges.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemSaveChanges, "menuItemSaveChanges");
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 7;
			resources.ApplyResources(this.menuItem3, "menuItem3");
			// 
			// menuItemExport
			// 
			this.menuItemExport.Index = 8;
			this.menuItemExport.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemExport, "menuItemExport");
			// 
			// menuItem8
			// 
			this.menuItem8.Index = 9;
			resources.ApplyResources(this.menuItem8, "menuItem8");
			// 
			// menuItemPreview
			// 
			this.menuItemPreview.Index = 10;
			this.menuItemPreview.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemPreview, "menuItemPreview");
			// 
			// menuItemPrint
			// 
			this.menuItemPrint.Index = 11;
			this.menuItemPrint.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemPrint, "menuItemPrint");
			// 
			// menuItemAction
			// 
			this.menuItemAction.Index = 1;
			this.menuItemAction.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																							this.menuItemReceive,
																							this.menuItemReceiveDelete,
																							this.menuItem11,
																							this.menuItemTransmit,
																							this.menuItemTransmitModified,
																							this.menuItem13,
																							this.menuItemStopTransfer,
																							this.menuItem12,
																							this.menuItemDefaults,
																							this.menuItem4,
																							this.menuItemUpdate,
																							this.menuItem1,
																							this.menuItemMode});
			resources.ApplyResources(this.menuItemAction, "menuItemAction");
			// 
			// menuItemReceive
			// 
			this.menuItemReceive.Index = 0;
			this.menuItemReceive.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemReceive, "menuItemReceive");
			// 
			// menuItemReceiveDelete
			// 
			this.menuItemReceiveDelete.Index = 1;
			this.menuItemReceiveDelete.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemReceiveDelete, "menuItemReceiveDelete");
			// 
			// menuItem11
			// 
			this.menuItem11.Index = 2;
			resources.ApplyResources(this.menuItem11, "menuItem11");
			// 
			// menuItemTransmit
			// 
			this.menuItemTransmit.Index = 3;
			this.menuItemTransmit.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemTransmit, "menuItemTransmit");
			// 
			// menuItemTransmitModified
			// 
			this.menuItemTransmitModified.Index = 4;
			this.menuItemTransmitModified.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemTransmitModified, "menuItemTransmitModified");
			// 
			// menuItem13
			// 
			this.menuItem13.Index = 5;
			resources.ApplyResources(this.menuItem13, "menuItem13");
			// 
			// menuItemStopTransfer
			// 
			this.menuItemStopTransfer.Index = 6;
			this.menuItemStopTransfer.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemStopTransfer, "menuItemStopTransfer");
			// 
			// menuItem12
			// 
			this.menuItem12.Index = 7;
			resources.ApplyResources(this.menuItem12, "menuItem12");
			// 
			// menuItemDefaults
			// 
			this.menuItemDefaults.Index = 8;
			this.menuItemDefaults.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemDefaults, "menuItemDefaults");
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 9;
			resources.ApplyResources(this.menuItem4, "menuItem4");
			// 
			// menuItemUpdate
			// 
			this.menuItemUpdate.Index = 10;
			this.menuItemUpdate.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemUpdate, "menuItemUpdate");
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 11;
			resources.ApplyResources(this.menuItem1, "menuItem1");
			// 
			// menuItemMode
			// 
			this.menuItemMode.Index = 12;
			this.menuItemMode.Click += new System.EventHandler(this.menuItemMode_Click_1);
			resources.ApplyResources(this.menuItemMode, "menuItemMode");
			// 
			// menuItem5
			// 
			this.menuItem5.Index = 2;
			this.menuItem5.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.menuItemDeutsch,
																					  this.menuItemEnglish});
			resources.ApplyResources(this.menuItem5, "menuItem5");
			// 
			// menuItemDeutsch
			// 
			this.menuItemDeutsch.Index = 0;
			this.menuItemDeutsch.Click += new System.EventHandler(this.menuItemDeutsch_Click);
			resources.ApplyResources(this.menuItemDeutsch, "menuItemDeutsch");
			// 
			// menuItemEnglish
			// 
			this.menuItemEnglish.Index = 1;
			this.menuItemEnglish.Click += new System.EventHandler(this.menuItemEnglish_Click);
			resources.ApplyResources(this.menuItemEnglish, "menuItemEnglish");
			// 
			// menuItemWindow
			// 
			this.menuItemWindow.Index = 3;
			this.menuItemWindow.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																							this.menuItem7,
																							this.menuItem9,
																							this.menuItem10});
			resources.ApplyResources(this.menuItemWindow, "menuItemWindow");
			// 
			// menuItem7
			// 
			this.menuItem7.Index = 0;
			this.menuItem7.Click += new System.EventHandler(this.menuItem7_Click);
			resources.ApplyResources(this.menuItem7, "menuItem7");
			// 
			// menuItem9
			// 
			this.menuItem9.Index = 1;
			this.menuItem9.Click += new System.EventHandler(this.menuItem9_Click);
			resources.ApplyResources(this.menuItem9, "menuItem9");
			// 
			// menuItem10
			// 
			this.menuItem10.Index = 2;
			this.menuItem10.Click += new System.EventHandler(this.menuItem10_Click);
			resources.ApplyResources(this.menuItem10, "menuItem10");
			// 
			// menuItem6
			// 
			this.menuItem6.Index = 4;
			this.menuItem6.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					   this.menuItemLog,
																					   this.menuItem15,
																					   this.menuItemSecurity,
																					   this.menuItem16,
																					   this.menuItemMonitor});
			resources.ApplyResources(this.menuItem6, "menuItem6");
			// 
			// menuItemLog
			// 
			this.menuItemLog.Index = 0;
			this.menuItemLog.Click += new System.EventHandler(this.menuItemLog_Click);
			resources.ApplyResources(this.menuItemLog, "menuItemLog");
			// 
			// menuItem15
			// 
			this.menuItem15.Index = 1;
			resources.ApplyResources(this.menuItem15, "menuItem15");
			// 
			// menuItemSecurity
			// 
			this.menuItemSecurity.Index = 2;
			this.menuItemSecurity.Click += new System.EventHandler(this.menuItemSecurity_Click);
			resources.ApplyResources(this.menuItemSecurity, "menuItemSecurity");
			// 
			// menuItem16
			// 
			this.menuItem16.Index = 3;
			resources.ApplyResources(this.menuItem16, "menuItem16");
			// 
			// menuItemMonitor
			// 
			this.menuItemMonitor.Index = 4;
			this.menuItemMonitor.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																							 this.menuItemMonHex,
																							 this.menuItemMonAscii,
																							 this.menuItemMonAus});
			resources.ApplyResources(this.menuItemMonitor, "menuItemMonitor");
			// 
			// menuItemMonHex
			// 
			this.menuItemMonHex.Index = 0;
			this.menuItemMonHex.Click += new System.EventHandler(this.menuItemMonHex_Click);
			resources.ApplyResources(this.menuItemMonHex, "menuItemMonHex");
			// 
			// menuItemMonAscii
			// 
			this.menuItemMonAscii.Index = 1;
			this.menuItemMonAscii.Click += new System.EventHandler(this.menuItemMonAscii_Click);
			resources.ApplyResources(this.menuItemMonAscii, "menuItemMonAscii");
			// 
			// menuItemMonAus
			// 
			this.menuItemMonAus.Index = 2;
			this.menuItemMonAus.Click += new System.EventHandler(this.menuItemMonAus_Click);
			resources.ApplyResources(this.menuItemMonAus, "menuItemMonAus");
			// 
			// menuItemh
			// 
			this.menuItemh.Index = 5;
			this.menuItemh.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					   this.menuItemHelp,
																					   this.menuItemInfo});
			resources.ApplyResources(this.menuItemh, "menuItemh");
			// 
			// menuItemHelp
			// 
			this.menuItemHelp.Index = 0;
			this.menuItemHelp.Click += new System.EventHandler(this.menuItemFile_Click);
			resources.ApplyResources(this.menuItemHelp, "menuItemHelp");
			// 
			// menuItemInfo
			// 
			this.menuItemInfo.Index = 1;
			this.menuItemInfo.Click += new System.EventHandler(this.menuItemInfo_Click);
			resources.ApplyResources(this.menuItemInfo, "menuItemInfo");
			// 
			// toolBar1
			// 
			this.toolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat;
			this.toolBar1.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {
																						this.newButton,
																						this.openButton,
																						this.saveButton,
																						this.exportButton,
																						this.SeperatorButton,
																						this.previewButton,
																						this.printButton,
																						this.SeparatorButton1,
																						this.receiveButton,
																						this.receiveDeleteButton,
																						this.transmitButton,
																						this.transmitModifiedButton,
																						this.stopTransferButton,
																						this.SeparatorButton2,
																						this.defaultButton,
																						this.SeparatorButton3,
																						this.updateButton,
																						this.SeparatorButton4,
																						this.MonitorButton,
																						this.SeparatorButton5,
																						this.helpButton});
			this.toolBar1.ImageList = this.imageList1;
			this.toolBar1.Name = "toolBar1";
			this.toolBar1.ButtonClick += new System.Windows.Forms.ToolBarButtonClickEventHandler(this.toolBar1_ButtonClick);
			resources.ApplyResources(this.toolBar1, "toolBar1");
			// 
			// newButton
			// 
			this.newButton.Name = "newButton";
			resources.ApplyResources(this.newButton, "newButton");
			// 
			// openButton
			// 
			this.openButton.Name = "openButton";
			resources.ApplyResources(this.openButton, "openButton");
			// 
			// saveButton
			// 
			this.saveButton.Name = "saveButton";
			resources.ApplyResources(this.saveButton, "saveButton");
			// 
			// exportButton
			// 
			this.exportButton.Name = "exportButton";
			resources.ApplyResources(this.exportButton, "exportButton");
			// 
			// SeperatorButton
			// 
			this.SeperatorButton.Name = "SeperatorButton";
			this.SeperatorButton.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeperatorButton, "SeperatorButton");
			// 
			// previewButton
			// 
			this.previewButton.Name = "previewButton";
			resources.ApplyResources(this.previewButton, "previewButton");
			// 
			// printButton
			// 
			this.printButton.Name = "printButton";
			resources.ApplyResources(this.printButton, "printButton");
			// 
			// SeparatorButton1
			// 
			this.SeparatorButton1.Name = "SeparatorButton1";
			this.SeparatorButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeparatorButton1, "SeparatorButton1");
			// 
			// receiveButton
			// 
			this.receiveButton.Name = "receiveButton";
			resources.ApplyResources(this.receiveButton, "receiveButton");
			// 
			// receiveDeleteButton
			// 
			this.receiveDeleteButton.Name = "receiveDeleteButton";
			resources.ApplyResources(this.receiveDeleteButton, "receiveDeleteButton");
			// 
			// transmitButton
			// 
			this.transmitButton.Name = "transmitButton";
			resources.ApplyResources(this.transmitButton, "transmitButton");
			// 
			// transmitModifiedButton
			// 
			this.transmitModifiedButton.Name = "transmitModifiedButton";
			resources.ApplyResources(this.transmitModifiedButton, "transmitModifiedButton");
			// 
			// stopTransferButton
			// 
			this.stopTransferButton.Name = "stopTransferButton";
			resources.ApplyResources(this.stopTransferButton, "stopTransferButton");
			// 
			// SeparatorButton2
			// 
			this.SeparatorButton2.Name = "SeparatorButton2";
			this.SeparatorButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeparatorButton2, "SeparatorButton2");
			// 
			// defaultButton
			// 
			this.defaultButton.Name = "defaultButton";
			resources.ApplyResources(this.defaultButton, "defaultButton");
			// 
			// SeparatorButton3
			// 
			this.SeparatorButton3.Name = "SeparatorButton3";
			this.SeparatorButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeparatorButton3, "SeparatorButton3");
			// 
			// updateButton
			// 
			this.updateButton.Name = "updateButton";
			resources.ApplyResources(this.updateButton, "updateButton");
			// 
			// SeparatorButton4
			// 
			this.SeparatorButton4.Name = "SeparatorButton4";
			this.SeparatorButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeparatorButton4, "SeparatorButton4");
			// 
			// MonitorButton
			// 
			this.MonitorButton.Name = "MonitorButton";
			resources.ApplyResources(this.MonitorButton, "MonitorButton");
			// 
			// SeparatorButton5
			// 
			this.SeparatorButton5.Name = "SeparatorButton5";
			this.SeparatorButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			resources.ApplyResources(this.SeparatorButton5, "SeparatorButton5");
			// 
			// helpButton
			// 
			this.helpButton.Name = "helpButton";
			resources.ApplyResources(this.helpButton, "helpButton");
			// 
			// imageList1
			// 
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Magenta;
			this.imageList1.Images.SetKeyName(0, "");
			this.imageList1.Images.SetKeyName(1, "");
			this.imageList1.Images.SetKeyName(2, "");
			this.imageList1.Images.SetKeyName(3, "");
			this.imageList1.Images.SetKeyName(4, "");
			this.imageList1.Images.SetKeyName(5, "");
			this.imageList1.Images.SetKeyName(6, "");
			this.imageList1.Images.SetKeyName(7, "");
			this.imageList1.Images.SetKeyName(8, "");
			this.imageList1.Images.SetKeyName(9, "");
			this.imageList1.Images.SetKeyName(10, "");
			this.imageList1.Images.SetKeyName(11, "");
			this.imageList1.Images.SetKeyName(12, "");
			this.imageList1.Images.SetKeyName(13, "");
			this.imageList1.Images.SetKeyName(14, "");
			this.imageList1.Images.SetKeyName(15, "");
			// 
			// openFileDialog1
			// 
			this.openFileDialog1.DefaultExt = "dts";
			resources.ApplyResources(this.openFileDialog1, "openFileDialog1");
			// 
			// Port
			// 
			this.Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			resources.ApplyResources(this.Port, "Port");
			this.Port.Name = "Port";
			this.Port.SelectedValueChanged += new System.EventHandler(this.Port_SelectedIndexChanged);
			// 
			// InOutInterface
			// 
			this.InOutInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			resources.ApplyResources(this.InOutInterface, "InOutInterface");
			this.InOutInterface.Name = "InOutInterface";
			this.InOutInterface.SelectedIndexChanged += new System.EventHandler(this.InOutInterface_SelectedIndexChanged);
			this.InOutInterface.TextChanged += new System.EventHandler(this.InOutInterface_SelectedIndexChanged);
			// 
			// cTelefonnr
			// 
			resources.ApplyResources(this.cTelefonnr, "cTelefonnr");
			this.cTelefonnr.DropDownWidth = 190;
			this.cTelefonnr.Name = "cTelefonnr";
			this.cTelefonnr.SelectedValueChanged += new System.EventHandler(this.cTelefonnr_SelectedValueChanged);
			this.cTelefonnr.Leave += new System.EventHandler(this.cTelefonnr_TextChanged);
			// 
			// cTelefonbuch
			// 
			this.cTelefonbuch.BackColor = System.Drawing.SystemColors.ActiveCaptionText;
			this.cTelefonbuch.ForeColor = System.Drawing.SystemColors.Control;
			resources.ApplyResources(this.cTelefonbuch, "cTelefonbuch");
			this.cTelefonbuch.Name = "cTelefonbuch";
			this.cTelefonbuch.UseVisualStyleBackColor = false;
			this.cTelefonbuch.Click += new System.EventHandler(this.cTelefonbuch_Click);
			// 
			// comboBoxBaud
			// 
			this.comboBoxBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxBaud.Items.AddRange(new object[] {
															  resources.GetString("comboBoxBaud.Items"),
															  resources.GetString("comboBoxBaud.Items1"),
															  resources.GetString("comboBoxBaud.Items2"),
															  resources.GetString("comboBoxBaud.Items3")});
			resources.ApplyResources(this.comboBoxBaud, "comboBoxBaud");
			this.comboBoxBaud.Name = "comboBoxBaud";
			this.comboBoxBaud.SelectedIndexChanged += new System.EventHandler(this.comboBoxBaud_SelectedIndexChanged);
			// 
			// Form1
			// 
			resources.ApplyResources(this, "$this");
			this.Controls.Add(this.comboBoxBaud);
			this.Controls.Add(this.cTelefonbuch);
			this.Controls.Add(this.cTelefonnr);
			this.Controls.Add(this.InOutInterface);
			this.Controls.Add(this.Port);
			this.Controls.Add(this.toolBar1);
			this.IsMdiContainer = true;
			this.Menu = this.mainMenu1;
			this.Name = "Form1";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Load += new System.EventHandler(this.Form1_Load);
			this.MdiChildActivate += new System.EventHandler(this.Form1_MdiChildActivate);
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

		/// <summary>
		/// Windows Forms and its common dialogs such as OpenFileDialog need a single-threaded
		/// apartment on the UI thread.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			try {

				// Both calls must come before the first window is created;
				// SetCompatibleTextRenderingDefault throws if a window already exists.
				Application.EnableVisualStyles();
				Application.SetCompatibleTextRenderingDefault(false);
				Form1 frame = new Form1();

				// Any display scaling other than 96 dpi (100%) shows an error and ends before
				// Application.Run, so the frame is never shown.
				Graphics g = frame.CreateGraphics();
				if(g.DpiX != 96) {
					Fehler.Meldung(Fehler.Art.Schwer,"Anzeigefehler", "Bitte in 'Systemsteuerung-Darstellung und Anpassung-Anzeige' \r\ndie Anzeige auf 100% ändern", "");
					Application.Exit();
					return;
				}
				// Run only when construction completed and the dongle and version check passes; a
				// failed check shows DongleFehler instead.
				if(!frame.m_config.m_bErrors){
					if(frame.m_config.bCheckDongleAndVersion() == true)
						Application.Run(frame);
					else 
						Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");

				}
				else if(!frame.m_config.m_bNoDongle){
					// After a construction error InitFehler2 is shown unless the configuration set
					// m_bNoDongle, in which case the program ends without a message.
					Fehler.Meldung(Fehler.Art.Schwer,"InitFehler2");
				}
			}
			catch(Exception ee) {
				// Catches any exception from construction, the DPI check, the dongle check or the
				// message loop itself.
				Fehler.Meldung(Fehler.Art.Schwer,"InitFehler3", ee.Message, ee.StackTrace);
				return;
			}
		}

		private void FileOpen()
		{
			try {
				// Each user action starts with the dongle and version check; a failure ends the
				// whole application, not just the action.
				if(!m_config.bCheckDongleAndVersion()) {
					Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
					Application.Exit();
					return;
				}
				// The dialog opens in the saved "DataPath", and the directory of the chosen file
				// is saved back there for the next open.
				openFileDialog1.Filter = "Daten files (*.dts)|*.dts|All files (*.*)|*.*";
				openFileDialog1.InitialDirectory = m_config.getSetting("DataPath");

				if(openFileDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK) {
					System.IO.FileInfo fi = new System.IO.FileInfo(openFileDialog1.FileName);
					m_config.saveSetting("DataPath",fi.DirectoryName);
					// A fresh CIData is created for each opened file; if loadDataFile returns
					// false the method returns without any message here.
					m_dataObj = new CIData();
					m_dataObj.version = infoDialog.VERSION;
					if(!m_dataObj.loadDataFile(openFileDialog1.FileName)) {
						return;
					}
					// EVA version and identifier are read from the loaded file before the type
					// lookup, which matches the file's type string against the configured
					// identifiers.
					m_dataObj.mach_EVA = m_dataObj.getEVA();
					m_dataObj.m_Identifier = m_dataObj.getIdentifier();
					m_dataObj.searchfor_emptyWZ(); // fehlende EZ Eintraege löschen
					m_dataObj.searchfor_SCPL_FSSUELM_AUSTERD();
					// searchTyp may ask the user for the file type through a FileTypes dialog when
					// the file's type is unknown or raw; null means no configured type matched.
					AutomatenType typ = searchTyp();
					if(typ == null) {
						Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
						return;
					}
					// For raw data searchTyp returns a new empty AutomatenType, which is filled
					// here so that the generic BasisDialog in BasisModul is created.
					if( m_dataObj.m_fileType == CIData.FileType.RawData)	{
						typ.Name = "RawData";
						typ.bGeneric = true;
						typ.ClassDialog = "BasisModul.BasisDialog";
						typ.AssemblyDialog = "BasisModul";
						m_dataObj.m_fileType = CIData.FileType.RawData;
					}
					// createBasisDialog returns null when the type names no assembly or loading
					// fails; that case reports UnbekannterTyp.
					BasisDialog dialog = createBasisDialog(typ);
					if(dialog != null)	{
						
						// The type file is loaded in the configured language index; on failure the
						// dialog, not yet shown, is disposed.
						if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
							dialog.Dispose();
							return;
						}
	
						m_dataObj.CompileData();
						// The two comparisons are joined with the non-short-circuit |, so both
						// run; the result is the same as with ||.
						if(typ.Name == "FS/SUE-LM"|typ.Name == "FS/SUE/Robimat/Robimat XL") m_dataObj.checkEVA61Flag(); // eprom 61
						// A configuration file needs a variant; getVariante returning 0 aborts the
						// open, otherwise defaults and headers of that variant are applied.
						if(m_dataObj.m_fileType == CIData.FileType.Config)	{
							int variante = m_dataObj.getVariante(null);
							if(variante == 0) {
								dialog.Dispose();
								return;
							}
							m_dataObj.SetDefaults(false,variante);
							m_dataObj.SetHeaders(variante);
						}
						// A statistics file has no variant; its EVA-DTS version entries take mach_EVA.
						else if(m_dataObj.m_fileType == CIData.FileType.Statistic)
							m_dataObj.SetHeaders(0);
						// The configuration's CRC check runs before showing; showDialog repeats it
						// and exits on failure as well.
						if(m_config.bCheckCRC())	{
							showDialog(dialog, openFileDialog1.FileName);
							// After showDialog the new child is expected to be the active MDI
							// child; it is cast to BasisDialog to lay out its grid and call the
							// OnDataOpened hook.
							BasisDialog activeDialog = (BasisDialog)this.ActiveMdiChild;
							if(activeDialog != null) {
								activeDialog.performDG1Layout();
								this.PgMonitor.CommandLog("Datensatz wird geöffnet - OnDataOpened");
								activeDialog.OnDataOpened();					 
							}
						}
						else {
							Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
							Application.Exit();
							return;
						}
						// The document starts unmodified and saved, whatever CompileData,
						// SetDefaults or the open hook changed.
						m_dataObj.resetModifiedFlag();
						m_dataObj.resetNotSavedFlag();
					}			
					else
						Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
					

				}
				// Unlike the other actions, FileOpen compares the CRC pair last, after the dialog,
				// so it also runs when the user cancels; the early returns above skip it.
				if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
					Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
					Application.Exit();
					return;
				}
			}
			catch(Exception ee) {
				// Any exception while loading is shown as DTSLadeFehler and leaves the application
				// running.
				Fehler.Meldung(Fehler.Art.Leicht,"DTSLadeFehler", ee.Message, ee.StackTrace);
				return;
			}
		}

		/// <summary>
		/// Returns false when the user cancels the selection or a step fails, and true otherwise,
		/// including when no dialog could be created.
		/// </summary>
		private bool FileNew()
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return false;
			}

			// Fails when either value is 0 (computation failed or no value read) or when the two
			// differ.
			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return false;
			}

			m_dataObj = new CIData();
			
			// The selection dialog appears only with more than one machine type or when the first
			// type has variants; with exactly one type and no variants, type 0 is used directly.
			// At least one configured type is needed, as index 0 is read.
			if(m_config.m_AutomatenTypen.Count > 1 ||((AutomatenType)m_config.m_AutomatenTypen[0]).VariantenList.Count > 0) {
				AutomatenAuswahl auswahl = new AutomatenAuswahl(true);
				if(auswahl.ShowDialog(m_config,true) == System.Windows.Forms.DialogResult.OK) {
					// Only the Config choice creates a document; otherwise the code falls through
					// to the flag reset and returns true without a new child.
					if(auswahl.Config.Checked) {
						m_dataObj.m_fileType = CIData.FileType.Config;
						ArrayList m_VariantenList;
						// "HG" selects the HG type list and any other value the KG list; the
						// dialog's SelectedIndex indexes the list chosen here, so both must be in
						// the same order.
						if(m_config.m_AutomatenTyp == "HG") 
							m_VariantenList = ((AutomatenType)(m_config.m_AutomatenTypenHG[auswahl.AutomatenTyp.SelectedIndex])).VariantenList;
						else m_VariantenList = ((AutomatenType)(m_config.m_AutomatenTypenKG[auswahl.AutomatenTyp.SelectedIndex])).VariantenList;

						// The EVA version comes from the combo only when it is enabled, otherwise
						// "5.0" is used.
						if(auswahl.cboEVAVersion.Enabled) 
						{
							m_dataObj.mach_EVA = auswahl.cboEVAVersion.Text;
						} else m_dataObj.mach_EVA = "5.0";

						m_dataObj.m_Identifier = auswahl.Identifier.Text;
						string variante = null;
						// The variant is matched by its text in the type's variant list; it stays
						// null when the combo is disabled or no text matches, and getVariante
						// receives that null.
						if(auswahl.Variante.Enabled) {
							for(int i = 0;i < m_VariantenList.Count;i++)
								if(((Variante)m_VariantenList[i]).text == auswahl.Variante.Text) {
									variante = ((Variante)m_VariantenList[i]).text;
									break;
								}
						}
						BasisDialog dialog;
						if(m_config.m_AutomatenTyp == "HG") 
							dialog = createBasisDialog((AutomatenType)(m_config.m_AutomatenTypenHG[auswahl.AutomatenTyp.SelectedIndex]));
						else dialog = createBasisDialog((AutomatenType)(m_config.m_AutomatenTypenKG[auswahl.AutomatenTyp.SelectedIndex]));

						if(dialog != null)	{
							if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
								dialog.Dispose();
								return false;
							}
							m_dataObj.CompileData();
							// The variant index from getVariante selects the defaults and headers
							// written into the new data.
							int iVariante = m_dataObj.getVariante(variante);
							m_dataObj.SetDefaults(false,iVariante);
							m_dataObj.SetHeaders(iVariante);
							if(m_config.bCheckCRC())	{
								showDialog(dialog, null);
									
								// The new child should now be active; its grid is laid out before
								// the OnDataNew hook runs.
								BasisDialog activeDialog = (BasisDialog)this.ActiveMdiChild;
								if(activeDialog != null) {
									activeDialog.performDG1Layout();
									this.PgMonitor.CommandLog("Neue Daten werden erstellt - OnDataNew");
									activeDialog.OnDataNew();
				}
		
							}
							else {
								Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
								Application.Exit();
								return false;
							}
							
						}			
						else
							Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
					}
				}
				else return false;
			} 
			else 	{
				// Single-type path: same load, compile, defaults and headers, but no layout or
				// OnDataNew call follows showDialog here.
				BasisDialog dialog = createBasisDialog(((AutomatenType)m_config.m_AutomatenTypen[0]));
				
				if(dialog != null) {
					if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
						dialog.Dispose();
						return false;
					}
					m_dataObj.CompileData();
					int iVariante = m_dataObj.getVariante(null);
					m_dataObj.SetDefaults(false,iVariante);
					m_dataObj.SetHeaders(iVariante);
					if(m_config.bCheckCRC())
						showDialog(dialog, null);
					else {
						Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
						Application.Exit();
						return false;
					}
				}			
				else
					Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
			}
			// Reached also after an UnbekannterTyp message, resetting the flags of the new empty
			// data object.
			m_dataObj.resetModifiedFlag();
			m_dataObj.resetNotSavedFlag();
			return true;
		}
        		
        /// <summary>
        /// Receives data over the selected interface, into the active child or into a new one.
        /// i_bDelete is passed on to the transfer as m_bDelete.
        /// </summary>
        private void FileReceive(bool i_bDelete)
		{   //configurable receive
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}
			
			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			// With an active child the received data goes into that child, so its data is cleared
			// first: OnClearData hook, grid layout, clearData, tree refresh and redisplay of the
			// emptied data.
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			
			if(dialog != null) {
				m_dataObj = dialog.getDataObj();
				this.PgMonitor.CommandLog("Daten werden gelöscht - OnClearData");
				dialog.OnClearData(); 
				dialog.performDG1Layout();
				dialog.clearData(); 
				dialog.updateTreeView();
				dialog.showData(m_dataObj);  
			}
			else {
				// Without a child one is created as in FileNew, but the choice is between
				// statistics and configuration.
				m_dataObj = new CIData();
				if(m_config.m_AutomatenTypen.Count > 1 || ((AutomatenType)m_config.m_AutomatenTypen[0]).VariantenList.Count > 0) {
					AutomatenAuswahl auswahl = new AutomatenAuswahl(false);
					if(auswahl.ShowDialog(m_config,false) == System.Windows.Forms.DialogResult.OK) {
						if(auswahl.Statistic.Checked)
						{
							// Statistics always use m_StatisticTyp and EVA "5.0", with no variant
							// or identifier.
							m_dataObj.m_fileType = CIData.FileType.Statistic;
							m_dataObj.mach_EVA = "5.0";
							dialog = createBasisDialog(m_config.m_StatisticTyp);		
							if(dialog != null) 	{
								if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
									dialog.Dispose();
									return;
								}
								if(m_config.bCheckCRC())
									showDialog(dialog, null);  
								else {
									Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
									Application.Exit();						 
									return;
								}
							}			
							else
								Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
						}
						else
						{
							m_dataObj.m_fileType = CIData.FileType.Config;
							m_dataObj.m_Identifier = auswahl.Identifier.Text; 
							// Any EVA combo text containing "default" maps to "5.0"; other texts
							// are used as they are.
							if(auswahl.cboEVAVersion.Text.IndexOf("default") != -1)
								m_dataObj.mach_EVA = "5.0"; else m_dataObj.mach_EVA = auswahl.cboEVAVersion.Text;
							
							if(m_config.m_AutomatenTyp == "HG") 
								dialog = createBasisDialog((AutomatenType)(m_config.m_AutomatenTypenHG[auswahl.AutomatenTyp.SelectedIndex]));
							else dialog = createBasisDialog((AutomatenType)(m_config.m_AutomatenTypenKG[auswahl.AutomatenTyp.SelectedIndex]));

							if(dialog != null)	{
								if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
									dialog.Dispose();
									return;
								}
								if(m_config.bCheckCRC())
									showDialog(dialog, null); 
								else {
									Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
									Application.Exit();
									return;
								}
							
							}			
							else
								Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");

						}
					}
					else return;
				} 
				else {
					dialog = createBasisDialog(((AutomatenType)m_config.m_AutomatenTypen[0]));
		
					if(dialog != null)	{
						if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
							dialog.Dispose();
							return;
						}
						if(m_config.bCheckCRC())
							showDialog(dialog, null);  
						else {
							Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
							Application.Exit();
							return;
						}
					}			
					else
						Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
				}
				// These resets apply only to the newly created data, not to data received into an
				// existing child.
				m_dataObj.resetModifiedFlag();
				m_dataObj.resetNotSavedFlag();
			}

			// For raw data the user edits the 16 list numbers in typ.InListNr; Cancel aborts the
			// receive, OK copies exactly 16 entries back, so both arrays need at least 16
			// elements.
			if(m_dataObj.m_fileType == CIData.FileType.RawData)
			{
				dialog = (BasisDialog)this.ActiveMdiChild;
				RawData raw = new RawData(dialog.typ.InListNr); 
				if(raw.ShowDialog() == System.Windows.Forms.DialogResult.OK)
				{
					for(int i = 0;i < 16;i++)
						dialog.typ.InListNr[i] = raw.ListNrArray[i];
				}
				else {
					return;
				}
			}

			// The transfer section is "Protocoll" plus the 1-based interface index, so index 0
			// gives "Protocoll1"; ini file and data directory are under the base path.
			CTransfer transfer = ((BasisDialog)this.ActiveMdiChild).transfer;
			transfer.m_strSection = "Protocoll" + (this.InOutInterface.SelectedIndex + 1).ToString();
			transfer.m_strIniFile = m_config.m_BasePath + "\\Zenmeto.ini";
			transfer.m_strDataPath = m_config.m_BasePath + "\\daten";
			transfer.m_bDelete = i_bDelete;
			// Debug mode follows the monitor menu: 2 for hex, 1 for ASCII, 0 when neither is
			// checked.
			if(this.menuItemMonHex.Checked)
				transfer.m_iDebugMode = 2;
			else if(this.menuItemMonAscii.Checked) transfer.m_iDebugMode = 1; else transfer.m_iDebugMode = 0;
			// In the demo version only protocol classes accepted by bIsProtocollRightType may
			// receive; any other ends the application.
			if(m_config.m_iTestVersion == config.VersionType.Demo) {
				if(m_config.bIsProtocollRightType(((Protocoll)m_config.m_Protocolls[InOutInterface.SelectedIndex]).Class)) {		
					transfer.receive(m_dataObj,m_config);
				}
				else
				{
					Fehler.Meldung(Fehler.Art.Schwer,"FalscheVersion");
					Application.Exit();
				}
				return;
			}
			else transfer.receive(m_dataObj,m_config);
		}

		/// <summary>
		/// Sends the active child's data; with i_bModifiedOnly true, that flag is passed on to
		/// transmit. No document is created when no BasisDialog is active.
		/// </summary>
		private void FileTransmit (bool i_bModifiedOnly)
		{   //configurable transmit
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if(this.ActiveMdiChild is BasisDialog) {
				BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
				if(dialog != null) {
					dialog.performDG1Layout();
					m_dataObj = dialog.getDataObj();
					// The transfer is configured exactly as in FileReceive, except that no delete
					// flag is set.
					CTransfer transfer = ((BasisDialog)this.ActiveMdiChild).transfer;
					transfer.m_strSection = "Protocoll" + (this.InOutInterface.SelectedIndex + 1).ToString();
					transfer.m_strIniFile = m_config.m_BasePath + "\\Zenmeto.ini";
					transfer.m_strDataPath = m_config.m_BasePath + "\\daten";
					if(this.menuItemMonHex.Checked)
						transfer.m_iDebugMode = 2;
					else if(this.menuItemMonAscii.Checked) transfer.m_iDebugMode = 1; else transfer.m_iDebugMode = 0;
				
					// Same demo restriction as receiving: a protocol class not accepted by
					// bIsProtocollRightType ends the application.
					if(m_config.m_iTestVersion == config.VersionType.Demo) {
						if(m_config.bIsProtocollRightType(((Protocoll)m_config.m_Protocolls[InOutInterface.SelectedIndex]).Class)) {
							dialog.transfer.transmit(this.Port.Text ,m_dataObj, i_bModifiedOnly,transfer.m_iDebugMode);
						} else
						{
							Fehler.Meldung(Fehler.Art.Schwer,"FalscheVersion");
							Application.Exit();
						}
					}
					else dialog.transfer.transmit(this.Port.Text ,m_dataObj, i_bModifiedOnly,transfer.m_iDebugMode);

				}
			}
		}

		/// <summary>
		/// Stops the active child's transfer; with no BasisDialog active nothing happens after the
		/// CRC comparison.
		/// </summary>
		private void stopTransfer() {
			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}

			if(this.ActiveMdiChild is BasisDialog) {
				BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
				if(dialog != null) {
					dialog.transfer.stopTransmit();
				}
			}
		}

		/// <summary>
		/// Finds the AutomatenType for the loaded file; it may change m_dataObj.m_fileType through
		/// the FileTypes dialog, and returns null when nothing fits.
		/// </summary>
		private AutomatenType searchTyp() 
		{
			AutomatenType SuchTyp = null;
			string suchString = m_dataObj.searchTypeString();

			// For unknown or raw files the user chooses; when no statistics type is configured the
			// statistics option is disabled and configuration is preselected. Config, then
			// Statistic, else RawData is taken from the dialog.
			if(m_dataObj.m_fileType == CIData.FileType.Unkown || m_dataObj.m_fileType == CIData.FileType.RawData) {
				FileTypes types = new FileTypes();
				if(m_config.m_StatisticTyp == null) {
					types.StatisticButton.Enabled = false;
					types.ConfigButton.Checked = true;
				}
				types.ShowDialog();
				if(types.ConfigButton.Checked)
					m_dataObj.m_fileType = CIData.FileType.Config;
				else if(types.StatisticButton.Checked)
					m_dataObj.m_fileType = CIData.FileType.Statistic;
				else m_dataObj.m_fileType = CIData.FileType.RawData;
			}
			if(m_dataObj.m_fileType == CIData.FileType.Statistic) {
				SuchTyp = m_config.m_StatisticTyp;
				// No statistics type configured: KeineStatistik is shown and null returned.
				if(SuchTyp == null) {
					Fehler.Meldung(Fehler.Art.Leicht,"KeineStatistik");
				}
			}
			else
			if(m_dataObj.m_fileType == CIData.FileType.Config) {
				// Takes the first configured type with an identifier text equal to the file's type
				// string; the inner break leaves only the identifier loop, so the outer loop stops
				// on the found check.
				foreach(AutomatenType typ in m_config.m_AutomatenTypen) {
					foreach(Identifier identifier in typ.IdentifierList) {
						if(suchString == identifier.text) {
							SuchTyp = typ;
							break;
						}
					}
					if(SuchTyp != null) break;
				}
			} 
			else if (m_dataObj.m_fileType == CIData.FileType.RawData)
			{
				suchString = "RawData";
				// An empty type is returned for raw data; FileOpen fills in its name and dialog
				// class.
				SuchTyp = new AutomatenType();
			}
			return SuchTyp;
		}

		private BasisDialog createBasisDialog(AutomatenType typ) {
			BasisDialog form;
			try {
				// A type without AssemblyDialog yields null with no message; the assembly is
				// loaded by name and the class looked up by ClassDialog.
				if(typ.AssemblyDialog != null) {
					System.Reflection.Assembly asm = System.Reflection.Assembly.Load(typ.AssemblyDialog);
					System.Type objType = asm.GetType(typ.ClassDialog);
					// If the class is missing, GetType returns null and CreateInstance throws;
					// that and a class that is not a BasisDialog end in InitFehler1 and a null
					// result.
					form = (BasisDialog)Activator.CreateInstance(objType);
				} else return null;
				// Callers read dialog.typ right away for LoadTypeFile, so it is set before
				// returning.
				form.typ = typ;
				// Mono raises no MdiChildActivate when the last child closes, also when a transfer
				// closes it; the menus follow the disposed window here, once its transfer is stopped.
				form.Disposed += new System.EventHandler(this.Form1_MdiChildActivate);
				return form;
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Schwer,"InitFehler1", ee.Message, ee.StackTrace);
			}
			return null;
		}

		/// <summary>
		/// datafile is the path of an opened or uploaded file, or null for new and received data.
		/// </summary>
		private void showDialog(BasisDialog dialog, string datafile) {
			// MdiParent is set before init, so the child is already part of the frame when it is
			// initialized and shown.
			dialog.MdiParent = this;
			dialog.init(m_dataObj,m_config,datafile);
			if(m_config.bCheckCRC())	{
				try	{
					// A failure in Show is reported as KeinAutomat and closes whichever child is
					// then active.
					dialog.Show();
				}
				catch(Exception ee) {
					Fehler.Meldung(Fehler.Art.Leicht,"KeinAutomat", ee.Message, ee.StackTrace);
					Form t  = this.ActiveMdiChild;
					if(t != null) t.Close();
					return;
				}
			}
			else {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return ;
			}
			// Runs only after a successful Show, because updateProtokoll configures the transfer
			// of the active child with the current interface, port, baud and phone settings.
			updateProtokoll();
		}

		private void FileSave() 
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				dialog.performDG1Layout();
				// The three save actions differ only in the two flags passed to saveData: Save
				// false,false, Save As true,false, Save Changes true,true.
				dialog.saveData(false, false);
			}
		}

		private void FileSaveAs() 
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				dialog.performDG1Layout();
				dialog.saveData(true, false);
			}
		}

		private void FileSaveChanges() 
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				dialog.performDG1Layout();
				dialog.saveData(true, true);
				// The flags reset here belong to m_dataObj, which is the active child's data when
				// it was last set on activation.
				m_dataObj.resetModifiedFlag();
				m_dataObj.resetNotSavedFlag();
			}
		}

		private void FileClose()
		{
			Form t = this.ActiveMdiChild;
			// Closing goes through the child's own close handling and may be cancelled there.
			if(t != null) t.Close();
		}

		private void File_Popup(object sender, System.EventArgs e)
		{
			try {
				// The menu state is rebuilt each time the File menu opens, since transfer status
				// can change without an event reaching this form.
				updateMenuState();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Fatal,"", ee.Message, ee.StackTrace);
			}
		}

		private void FileExport()
		{
			try{
				if(!m_config.bCheckDongleAndVersion()) {
					Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
					Application.Exit();
					return;
				}
				BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
				if(dialog != null) {
					// Export is delegated to the child's OnDataExport hook; any failure is shown
					// as ExcelSchreibFehler.
					this.PgMonitor.CommandLog("Daten nach Excel exportieren - OnDataExport");
					dialog.OnDataExport();
				}
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"ExcelSchreibFehler", ee.Message, ee.StackTrace);
			}
		}
		
		private void FilePreview()
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				this.PgMonitor.CommandLog("Druckvorschau - OnDataShow");
				dialog.OnDataShow();
			}	
		}

		private void Mode()
		{
			// Mode switching is delegated to the active child's OnMode hook; it has no dongle or
			// CRC check here.
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				this.PgMonitor.CommandLog("Modus wird geändert - OnMode");
				dialog.OnMode();
			}	
		}

		private void softwareUpdate() 
		{
			try {
				if(!m_config.bCheckDongleAndVersion()) {
					Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
					Application.Exit();
					return ;
				}
				if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
					Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
					Application.Exit();
					return;
				}
				// Only the remote interface class uploads software through the transfer; with any
				// other interface an external program in the base path is started.
				if(((Protocoll)m_config.m_Protocolls[InOutInterface.SelectedIndex]).Class == "IntfRemote.CIntfRemote") {
					Upload upload = new Upload(m_config,m_rm);
					if(upload.ShowDialog() == System.Windows.Forms.DialogResult.OK) {
						BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
						// Without an active child a generic "Softwareupload" child is created so
						// there is a transfer to use; its descriptor file is taken from the first
						// machine type, or a fixed file name when none is configured.
						if(dialog == null) {
							AutomatenType typ = new AutomatenType();
							typ.Name = "Softwareupload";
							typ.bGeneric = true;
							typ.ClassDialog = "BasisModul.BasisDialog";
							typ.AssemblyDialog = "BasisModul";
							if(m_config.m_AutomatenTypen.Count > 0)
								typ.DescriptorFile = ((AutomatenType)m_config.m_AutomatenTypen[0]).DescriptorFile;
							else
								typ.DescriptorFile = "HG2540_Descr.csv"; 
						    m_dataObj = new CIData();
							m_dataObj.m_fileType = CIData.FileType.Unkown;
							dialog = createBasisDialog(typ);
							if(dialog != null)	{
								if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {

									dialog.Dispose();
									return;
								}
								showDialog(dialog, upload.FileName);
							}
						}
						// With an existing child these resets apply to m_dataObj as last set, not
						// to newly created data.
						m_dataObj.resetModifiedFlag();
						m_dataObj.resetNotSavedFlag();
						CTransfer transfer = ((BasisDialog)this.ActiveMdiChild).transfer;
						transfer.m_strSection = "Protocoll" + (this.InOutInterface.SelectedIndex + 1).ToString();
						transfer.m_strIniFile = m_config.m_BasePath + "\\Zenmeto.ini";
						transfer.m_strDataPath = m_config.m_BasePath + "\\daten";
						if(this.menuItemMonHex.Checked)
							transfer.m_iDebugMode = 2;
						else if(this.menuItemMonAscii.Checked) transfer.m_iDebugMode = 1; else transfer.m_iDebugMode = 0;
						// The upload gets the port, the data object and the file name, module and
						// category chosen in the Upload dialog, plus the debug mode derived from
						// the monitor menu.
						transfer.upload(this.Port.Text ,m_dataObj, upload.FileName, upload.Module, upload.Category, transfer.m_iDebugMode);
					}
				} else //serwin
					System.Diagnostics.Process.Start(m_config.m_BasePath +"\\serwin.exe","");
			
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"UpdateFehler", ee.Message, ee.StackTrace);
			}

		}

		private void FileMonitor() {
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			BasisDialog dialogAct = (BasisDialog)this.ActiveMdiChild;
			// A new raw-data child is created when no child is active or the active one is not
			// generic; when a generic child is already active, nothing happens.
			if(dialogAct == null || (dialogAct != null && dialogAct.typ.bGeneric == false)) {
				AutomatenType typ = new AutomatenType();
				typ.Name = "RawData";
				typ.bGeneric = true;
				typ.ClassDialog = "BasisModul.BasisDialog";
				typ.AssemblyDialog = "BasisModul";
				m_dataObj = new CIData();
				m_dataObj.m_fileType = CIData.FileType.RawData;
				BasisDialog dialog = createBasisDialog(typ);
				if(dialog != null)	{
					if(!m_dataObj.LoadTypeFile(dialog.typ,m_config.m_iLangIdx)) {
						dialog.Dispose();
						return;
					}
					if(!m_config.bCheckCRC()) {
							Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
							Application.Exit();
							return ;
					}
					showDialog(dialog, null);
				}
				else
					Fehler.Meldung(Fehler.Art.Leicht,"UnbekannterTyp");
			}
		}

		/// <summary>
		/// Buttons are compared by reference; separators match none. Any exception from an action
		/// is shown with an empty message key.
		/// </summary>
		private void toolBar1_ButtonClick(object sender, System.Windows.Forms.ToolBarButtonClickEventArgs e)
		{
			try {
				if(e.Button == newButton) FileNew();
				if(e.Button == openButton) FileOpen();
				if(e.Button == saveButton) FileSave();
				if(e.Button == transmitButton) FileTransmit(false);
				if(e.Button == transmitModifiedButton) FileTransmit(true);
				if(e.Button == receiveButton) FileReceive(false);
				if(e.Button == receiveDeleteButton) FileReceive(true);
				if(e.Button == defaultButton) setDefaults();
				if(e.Button == printButton) FilePrint();
				if(e.Button == helpButton) helpHelp();
				if(e.Button == stopTransferButton) stopTransfer();
				if(e.Button == previewButton) FilePreview();
				if(e.Button == exportButton) FileExport();
				if(e.Button == updateButton) softwareUpdate();
				if(e.Button == MonitorButton) FileMonitor();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}					
		}
		
		/// <summary>
		/// Shared by the File, Action and Help items; menuItemFile itself is also wired here but
		/// matches no branch.
		/// </summary>
		private void menuItemFile_Click(object sender, System.EventArgs e)
		{
			try {
				if(sender == menuItemNew) FileNew();
				if(sender == menuItemOpen) FileOpen();
				if(sender == menuItemSave) FileSave();
				if(sender == menuItemSaveAs) FileSaveAs();
				if(sender == menuItemSaveChanges) FileSaveChanges();
				if(sender == menuItemClose) FileClose();
				if(sender == menuItemReceive) FileReceive(false);
				if(sender == menuItemReceiveDelete) FileReceive(true);
				if(sender == menuItemTransmit) FileTransmit(false);
				if(sender == menuItemTransmitModified) FileTransmit(true);
				if(sender == menuItemStopTransfer) stopTransfer();
				if(sender == menuItemDefaults) setDefaults();
				if(sender == menuItemPrint) FilePrint();
				if(sender == menuItemHelp) helpHelp();
				if(sender == menuItemPreview) FilePreview();
				if(sender == menuItemExport) FileExport();
				if(sender == menuItemUpdate) softwareUpdate();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}					

		}

        private void helpHelp()
        {
            // The active child is cast to BasisDialog, so a child of another form type throws into
            // the caller's catch.
            if (this.ActiveMdiChild != null)
            {
                this.PgMonitor.CommandLog("Hilfe aufgerufen - OnHelp");
                ((BasisDialog)(this.ActiveMdiChild)).OnHelp();
           }
        }

        private void FilePrint()
		{
			if(!m_config.bCheckDongleAndVersion()) {
				Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
				Application.Exit();
				return ;
			}

			if (uiCrc32Calc == 0 || uiCrc32File == 0 || uiCrc32Calc != uiCrc32File) {
				Fehler.Meldung(Fehler.Art.Schwer,"CRCFehler");
				Application.Exit();
				return;
			}
			BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
			if(dialog != null) {
				// The grid is laid out before printing so the printed data matches the grid.
				dialog.performDG1Layout();
				this.PgMonitor.CommandLog("Drucken - OnPrint");
				dialog.OnPrint();
			}
		}

		private void menuItemInfo_Click(object sender, System.EventArgs e)
		{
			try {
				// The same Info instance is reused on every call; its VERSION is also stamped into
				// opened data.
				infoDialog.ShowDialog(this);
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Fatal,"", ee.Message, ee.StackTrace);
			}
		}

        protected void setDefaults()
        {
            try
            {
				if(!m_config.bCheckDongleAndVersion()) {
					Fehler.Meldung(Fehler.Art.Schwer,"DongleFehler");
					Application.Exit();
					return ;
				}

				// Anything but OK in the confirmation leaves the data unchanged.
				if (DialogResult.OK != System.Windows.Forms.MessageBox.Show(m_rm.GetString("strMsgStandard"), m_rm.GetString("strHeadStandard"),System.Windows.Forms.MessageBoxButtons.OKCancel))
                {
                    return;
                }
                BasisDialog dialog = (BasisDialog)this.ActiveMdiChild;
                if (dialog != null)
                {
					dialog.performDG1Layout(); //just in Case
					CIData data = dialog.getDataObj();
					// iVariante stays -1 when the data has no "Variante" entry; otherwise it is
					// the index of that value in the child's type.
					int iVariante = -1;
					if(data["Variante"] != null)
						iVariante = dialog.getTyp().getVariantenIdx(data["Variante"].m_strValue);

					// save data before overwritten
					string strVariante =  m_dataObj["Variante"] != null ? m_dataObj["Variante"].m_strValue : null;  // ram layout

					m_dataObj.SetDefaults(true,iVariante);
					// restore data befor overwritten
	                if(strVariante != null) m_dataObj["Variante"].m_strValue = strVariante;

					// Headers follow the defaults, then the tree and data view are refreshed
					// before the OnDefault hook runs.
					m_dataObj.SetHeaders(iVariante);   // versions problem
					dialog.updateTreeView();
					dialog.showData(m_dataObj);
					this.PgMonitor.CommandLog("Defaults werden geladen - OnDefault");
                    dialog.OnDefault();
                }
            }
            catch (Exception ee)
            {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
            }
        }

        protected void init()
        {
            try
            {
				// Welches ist das Protokoll
                int i = 0;
                // Protocols are added in configuration order, which keeps combo indices equal to
                // m_Protocolls indices.
                for (; i < m_config.m_Protocolls.Count; i++)
                    InOutInterface.Items.Add(((Protocoll)(m_config.m_Protocolls[i])).Name);

				// The saved index is 0 when missing or outside the list: with 2 protocols, a saved
				// "3" becomes 0. A non-numeric value throws and skips the remaining steps to
				// InitFehler.
				string savedSetting = this.m_config.getSetting("Protocoll");
				int idx;
				if (savedSetting == null)
					idx = 0;
				else
					idx = Convert.ToInt32(savedSetting);
				
				if (idx >= m_config.m_Protocolls.Count || idx < 0)
					idx = 0;
				// Setting SelectedIndex raises SelectedIndexChanged, which saves the index and
				// already calls updatePortSelection once before the explicit call below.
				InOutInterface.SelectedIndex = idx;

                updatePortSelection();
			
				// The monitor and log check marks must be set before updateMenuState, which copies
				// menuItemLog.Checked into m_config.m_bShowLog.
				UpdateMonCheck();

                updateMenuState();
            }
            catch (Exception ee)
            {
				Fehler.Meldung(Fehler.Art.Leicht,"InitFehler", ee.Message, ee.StackTrace);
            }
        }

		private void Form1_MdiChildActivate(object sender, System.EventArgs e)
		{
			try {
				// Also runs from each child's Disposed event; with no BasisDialog active,
				// m_dataObj keeps the last data object.
				if(this.ActiveMdiChild is BasisDialog) m_dataObj = ((BasisDialog)this.ActiveMdiChild).getDataObj();
				updateMenuState();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Fatal,"", ee.Message, ee.StackTrace);
			}
		}

        public void updateMenuState()
        {
			// Three inputs decide the state: a running transfer on the active child, the demo
			// version and a generic type.
			bool bIsTransmit = false;
			bool bIsDemoVersion = false;
			bool bGeneric = false;
			Form activeMdiChild = this.ActiveMdiChild;
			if(activeMdiChild != null && activeMdiChild is BasisDialog) {
				bIsTransmit = ((BasisDialog)activeMdiChild).transfer.getStatus();
				bGeneric =  ((BasisDialog)activeMdiChild).typ.bGeneric;
			}

			bool bDataLoaded = (this.ActiveMdiChild != null);

			// Side effect: the log flag in the configuration follows the check mark on every call.
			m_config.m_bShowLog = this.menuItemLog.Checked;
			if(m_config.m_iTestVersion == config.VersionType.Demo)
				bIsDemoVersion = true;
			else
				bIsDemoVersion = false;

			// In the demo version monitor, export, receive-delete and mode stay disabled; the
			// later assignments only change them outside demo.
			MonitorButton.Enabled = !bIsDemoVersion;
			exportButton.Enabled = !bIsDemoVersion;
			menuItemReceiveDelete.Enabled = !bIsDemoVersion;
			menuItemMode.Enabled = !bIsDemoVersion;
			menuItemExport.Enabled = !bIsDemoVersion;
			
			receiveButton.Enabled = !bIsTransmit;
			// Receive-delete is also off for generic children and while a transfer runs.
			if(!bIsDemoVersion) receiveDeleteButton.Enabled = (!bIsTransmit) && (!bGeneric); //  bug#11_131
			else receiveDeleteButton.Enabled = false;
			menuItemReceive.Enabled = receiveButton.Enabled;
			menuItemReceiveDelete.Enabled = receiveDeleteButton.Enabled;
			// Transmit, save and close need an open child and no running transfer.
			transmitButton.Enabled = bIsTransmit ? false : bDataLoaded;
			transmitModifiedButton.Enabled = bIsTransmit ? false : bDataLoaded;
			menuItemTransmit.Enabled = transmitButton.Enabled;
			menuItemTransmitModified.Enabled = transmitModifiedButton.Enabled;
			if(!bIsDemoVersion) menuItemMode.Enabled = transmitButton.Enabled;
			saveButton.Enabled = bIsTransmit ? false : bDataLoaded;
			menuItemSave.Enabled = saveButton.Enabled;
			menuItemSaveAs.Enabled = saveButton.Enabled;
			menuItemSaveChanges.Enabled =  saveButton.Enabled;
			// && stops at bDataLoaded when no child is open, so m_dataObj is only read when a
			// child exists, which covers the startup call while it is still null.
			defaultButton.Enabled = !bIsTransmit && bDataLoaded && !bGeneric && m_dataObj.m_fileType != CIData.FileType.Statistic;
			menuItemDefaults.Enabled = defaultButton.Enabled;
			stopTransferButton.Enabled = bIsTransmit;
			menuItemStopTransfer.Enabled = stopTransferButton.Enabled;
			menuItemClose.Enabled = bIsTransmit ? false : bDataLoaded;
			
			// Outside demo, export is off during a transfer or for generic children; in demo it
			// stays disabled from above.
			if(!bIsDemoVersion) 
			{
				menuItemExport.Enabled = (bIsTransmit || bGeneric) ? false : bDataLoaded;
				exportButton.Enabled = menuItemExport.Enabled;
			}
			menuItemPreview.Enabled = (bIsTransmit || bGeneric) ? false : bDataLoaded;
			previewButton.Enabled = menuItemPreview.Enabled;
			// Print depends only on bGeneric, so it is enabled even with no child open.
			printButton.Enabled = !bGeneric;
			menuItemPrint.Enabled = printButton.Enabled;
			// The connection controls are locked while a transfer runs so the interface cannot
			// change under it.
			Port.Enabled = !bIsTransmit;
			comboBoxBaud.Enabled = !bIsTransmit;
			InOutInterface.Enabled = !bIsTransmit;
			cTelefonnr.Enabled = !bIsTransmit;
			cTelefonbuch.Enabled = !bIsTransmit;
        }

        /// <summary>
        /// Wired to both SelectedIndexChanged and TextChanged, so one change can run it twice; it
        /// saves the index and rebuilds the port list.
        /// </summary>
        private void InOutInterface_SelectedIndexChanged(object sender, System.EventArgs e)
        {
			try {
				m_config.saveSetting("Protocoll",InOutInterface.SelectedIndex.ToString());
				updatePortSelection();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void Port_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			try {
				// The key carries the protocol index, e.g. "Port1" for the second protocol;
				// setting SelectedIndex in updatePortSelection also lands here and saves the
				// restored value again.
				m_config.saveSetting("Port"+InOutInterface.SelectedIndex.ToString(),Port.SelectedIndex.ToString());
				updateProtokoll();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void comboBoxBaud_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			try {
				// Saved per protocol as "BaudRate" plus the protocol index, the key read back by
				// updatePortSelection.
				m_config.saveSetting("BaudRate"+InOutInterface.SelectedIndex.ToString(),comboBoxBaud.SelectedIndex.ToString());
				updateProtokoll();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void cTelefonnr_SelectedValueChanged(object sender, System.EventArgs e)
		{
			try {
				updateProtokoll();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		/// <summary>
		/// Runs when focus leaves the phone combo, not on each keystroke.
		/// </summary>
		private void cTelefonnr_TextChanged(object sender, System.EventArgs e)
		{
			try {
				string str = cTelefonnr.Text.Trim();
				// rem is the text after the leading digits and begins with a non-digit, so
				// removing it leaves only the digits: "12345   (A)" gives rem "   (A)" and str
				// "12345".
				string rem = str.TrimStart("1234567890".ToCharArray());
				if(rem != "") str = str.Remove(str.IndexOf(rem), rem.Length);
				// A list entry that starts with those digits and a space restores the full "number
				// (name)" text; without a match only the digits remain.
				for(int i = 0;i < cTelefonnr.Items.Count;i++) {
					if(cTelefonnr.Items[i].ToString().IndexOf(str + " ") == 0) {
						str = cTelefonnr.Items[i].ToString();
						break;
					}
				}
				// The chosen text is saved under "TelNo0", shown in the combo and passed on to the
				// active transfer.
				m_config.saveSetting("TelNo0",str);
				cTelefonnr.Text = str;
				updateProtokoll();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht, "TNummerFehler", ee.Message, ee.StackTrace);
			}
		}

		private void updatePortSelection() {
			// Ports of the selected protocol are listed again; a saved index beyond the list falls
			// back to 0, and setting SelectedIndex raises the port handler.
			Port.Items.Clear();
			for(int i = 0;i < ((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex])).port.Count; i++)
				Port.Items.Add(((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex])).port[i]);
			string savedSetting = this.m_config.getSetting("Port"+InOutInterface.SelectedIndex.ToString());
			int idx;
			if (savedSetting == null)
				idx = 0;
			else
				idx = Convert.ToInt32(savedSetting);
			if (idx >= Port.Items.Count)
				Port.SelectedIndex = 0;
			else
				Port.SelectedIndex = idx;

			string protokollname = ((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex])).Assembly;
			// Only the assembly "IntfRemote" shows the phone controls; the baud combo is hidden in
			// both branches and shown again below only when the protocol lists baud rates.
			cTelefonbuch.Visible = true;
			if(protokollname == "IntfRemote") {
					comboBoxBaud.Visible = false; // no baud needed
				cTelefonnr.Visible = true;
				cTelefonbuch.Visible = true;
				cTelefonnr.Items.Clear();
				for(int i = 0;i < m_TelefonList.iDataLength;i++) {
					System.Data.DataRow row = m_TelefonList[i];
					// Entries take the form "number   (name)" from the first two columns of each
					// row, the form the digit cutting in cTelefonnr_TextChanged and
					// updateProtokoll expects.
					string strTelefon = string.Format("{0}   ({1})",row[0].ToString(), row[1].ToString());
					cTelefonnr.Items.Add(strTelefon);
				}
				// The saved "TelNo0" wins; otherwise the first list entry, or an empty text when
				// the list is empty.
				string strCurTelNo = m_config.getSetting("TelNo0");
				if(strCurTelNo != null) cTelefonnr.Text = strCurTelNo; else
				if(cTelefonnr.Items.Count > 0) cTelefonnr.Text = cTelefonnr.Items[0].ToString();                  
				else cTelefonnr.Text = "";
				
			} else {
                   comboBoxBaud.Visible = false; // no baud needed
				cTelefonnr.Visible = false;
				cTelefonbuch.Visible = false;
			}
			// Baud rates are rebuilt the same way as ports, with the saved index falling back to 0
			// when out of range.
			if(((Protocoll)m_config.m_Protocolls[InOutInterface.SelectedIndex]).baud.Count > 0)	{
				comboBoxBaud.Items.Clear();
				for(int i = 0;i < ((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex])).baud.Count; i++)
					comboBoxBaud.Items.Add(((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex])).baud[i]);
				string savedBaudSetting = this.m_config.getSetting("BaudRate"+InOutInterface.SelectedIndex.ToString());
				int baudIdx;
				if (savedBaudSetting == null)
					baudIdx = 0;
				else
					baudIdx = Convert.ToInt32(savedBaudSetting);
				if (baudIdx >= comboBoxBaud.Items.Count)
					comboBoxBaud.SelectedIndex = 0;
				else
					comboBoxBaud.SelectedIndex = baudIdx;
				comboBoxBaud.Visible = true;
			}
			// Called last so the active child's transfer gets the final port, baud and phone
			// settings.
			updateProtokoll();
		}

        private void updateProtokoll() 
		{
			Form activeMdiChild = this.ActiveMdiChild;
			if(activeMdiChild != null && activeMdiChild is BasisDialog) {
				// The phone text is cut to its leading digits as in cTelefonnr_TextChanged, so
				// "12345   (A)" passes "12345".
				string str = cTelefonnr.Text.Trim();
				string rem = str.TrimStart("1234567890".ToCharArray());
				if(rem != "") str = str.Remove(str.IndexOf(rem), rem.Length);
				// The baud text is passed only while the baud combo is visible; otherwise an empty
				// string is passed.
				if(comboBoxBaud.Visible)
                    ((BasisDialog)activeMdiChild).transfer.loadInterface((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex]), Port.Text, comboBoxBaud.Text, str);
                else 
					((BasisDialog)activeMdiChild).transfer.loadInterface((Protocoll)(m_config.m_Protocolls[InOutInterface.SelectedIndex]), Port.Text, "", str);
			}
		}

		private void menuItemMode_Click_1(object sender, System.EventArgs e)
		{
			try{
				Mode();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}					
		}

		private void cTelefonbuch_Click(object sender, System.EventArgs e)
		{
			try { 
				// The phone book works on the same address.csv as m_TelefonList and gets the
				// configured culture.
				Telefonbuch telefonbuch = new Telefonbuch(m_config.m_BasePath + "\\address.csv",m_config.m_strCulture);
			
				if (telefonbuch.ShowDialog() == DialogResult.OK) 
				{
					// An empty number from the dialog leaves the phone settings unchanged.
					if(telefonbuch.m_strTelefonNr != "") {
						cTelefonnr.Text = telefonbuch.m_strTelefonNr;
						// The list is reloaded first so that a number added in the phone book is
						// found; an exact match on the first column shows "number   (name)".
						m_TelefonList.UpdateList();
						for(int i = 0;i < m_TelefonList.iDataLength;i++) {
							System.Data.DataRow row = m_TelefonList[i];
							if(row[0].ToString() == telefonbuch.m_strTelefonNr) {
								cTelefonnr.Text = string.Format("{0}   ({1})",row[0].ToString(), row[1].ToString());
								break;
							}
						}
						m_config.saveSetting("TelNo0",cTelefonnr.Text);
						// updatePortSelection rebuilds the phone entries from the reloaded list
						// and restores the text just saved under "TelNo0".
						updatePortSelection();
					}
				}
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"TBuchZeigeFehler", ee.Message, ee.StackTrace);
			}
		}

		/// <summary>
		/// Yes saves German and exits, No only saves it, and Cancel changes nothing. The UI culture
		/// is only applied in the constructor, so the running window keeps its language.
		/// Yes closes the frame as its close box does, which closes each child first; under Mono,
		/// Application.Exit disposes the children only inside the frame's Dispose.
		/// </summary>
		private void menuItemDeutsch_Click(object sender, System.EventArgs e)
		{
			try {
				DialogResult dr = System.Windows.Forms.MessageBox.Show(m_rm.GetString("strMsgSprache"),"Zenmeto",System.Windows.Forms.MessageBoxButtons.YesNoCancel);
				if(dr == System.Windows.Forms.DialogResult.Yes)
				{
					m_config.saveSetting("Sprache","de");
					Close();
				}
				else  if(dr == System.Windows.Forms.DialogResult.No)
				{
					m_config.saveSetting("Sprache","de");
				}	
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Fatal, "NeueSpracheFehler", ee.Message, ee.StackTrace);
			}
		}

		/// <summary>
		/// Same three-way choice as menuItemDeutsch_Click, saving "en" instead of "de".
		/// </summary>
		private void menuItemEnglish_Click(object sender, System.EventArgs e)
		{
			try {
				DialogResult dr = System.Windows.Forms.MessageBox.Show(m_rm.GetString("strMsgSprache"),"Zenmeto",System.Windows.Forms.MessageBoxButtons.YesNoCancel);
				if(dr == System.Windows.Forms.DialogResult.Yes)
				{
					m_config.saveSetting("Sprache","en");
					Close();
				}
				else  if(dr == System.Windows.Forms.DialogResult.No)
				{
					m_config.saveSetting("Sprache","en");
				}
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Fatal, "NeueSpracheFehler", ee.Message, ee.StackTrace);
			}
		}

		private void menuItem7_Click(object sender, System.EventArgs e)
		{
			try {
				LayoutMdi(System.Windows.Forms.MdiLayout.Cascade);
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItem9_Click(object sender, System.EventArgs e)
		{
			try {
				LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal);
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItem10_Click(object sender, System.EventArgs e)
		{
			try {
				LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical);
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void Form1_Load(object sender, System.EventArgs e)
		{
			try {
				// init already ran UpdateMonCheck; it runs again here after the monitor's log
				// check at load time.
				PgMonitor.PrüfeLog();
				UpdateMonCheck();
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}
		private void UpdateMonCheck() {
			try {

				// Missing settings are written with defaults: "Monitor" becomes "2" (hex),
				// "ShowLog" and "HighSecurity" become "1".
				string strMonitorVar = m_config.getSetting("Monitor");
				string strLog = m_config.getSetting("ShowLog");
				string strHighSecurity = m_config.getSetting("HighSecurity");

				if(strMonitorVar == null) 
				{
					m_config.saveSetting("Monitor","2");
					strMonitorVar = "2";
				}
				// Any "Monitor" value other than "2" or "1" checks the off item.
				if(strMonitorVar == "2")
					menuItemMonHex.Checked = true;
				else if(strMonitorVar == "1")
					menuItemMonAscii.Checked = true;
				else
					menuItemMonAus.Checked = true;

				if(strLog == null)
				{
					m_config.saveSetting("ShowLog","1");
					strLog = "1";
				}
				if(strLog == "1") menuItemLog.Checked = true; else menuItemLog.Checked = false;
				m_config.m_bShowLog = menuItemLog.Checked;
				// The monitor gets the same log flag as the configuration, so both log the same
				// way.
				PgMonitor.m_bShowLog = m_config.m_bShowLog;
				if(strHighSecurity == null)
				{
					m_config.saveSetting("HighSecurity","1");
					strHighSecurity = "1";
				}
				if(strHighSecurity == "1") menuItemSecurity.Checked = true; else menuItemSecurity.Checked = false;


			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItemMonHex_Click(object sender, System.EventArgs e)
		{
			try {
				// The three monitor items behave as radio items; the saved value uses the same
				// numbering as transfer.m_iDebugMode: 2 hex, 1 ASCII, 0 off.
				menuItemMonHex.Checked = true;
				menuItemMonAscii.Checked  = false;
				menuItemMonAus.Checked  = false;
				m_config.saveSetting("Monitor","2");
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
        }

		private void menuItemMonAscii_Click(object sender, System.EventArgs e)
		{
			try {
				menuItemMonAscii.Checked = true;
				menuItemMonAus.Checked  = false;
				menuItemMonHex.Checked  = false;
				m_config.saveSetting("Monitor","1");
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItemMonAus_Click(object sender, System.EventArgs e)
		{
			try {
				menuItemMonAus.Checked = true;
				menuItemMonHex.Checked  = false;
				menuItemMonAscii.Checked  = false;
				m_config.saveSetting("Monitor","0");
			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItemLog_Click(object sender, System.EventArgs e)
		{
			try {
				// Toggles logging, saves "ShowLog" as "1" or "0" and pushes the new state to the
				// configuration and the monitor right away.
				menuItemLog.Checked = !menuItemLog.Checked;
				if(menuItemLog.Checked) {
					m_config.saveSetting("ShowLog","1");
				}
				else {
					m_config.saveSetting("ShowLog","0");
				}
				m_config.m_bShowLog = menuItemLog.Checked;
				PgMonitor.m_bShowLog = m_config.m_bShowLog;

			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

		private void menuItemSecurity_Click(object sender, System.EventArgs e)
		{
			try {
				// Only the check mark and the saved "HighSecurity" value change here;
				// UpdateMonCheck reads the value back at start.
				menuItemSecurity.Checked = !menuItemSecurity.Checked;
				if(menuItemSecurity.Checked) {
					m_config.saveSetting("HighSecurity","1");
				}
				else {
					m_config.saveSetting("HighSecurity","0");
				}


			}
			catch(Exception ee) {
				Fehler.Meldung(Fehler.Art.Leicht,"", ee.Message, ee.StackTrace);
			}
		}

    }
}
