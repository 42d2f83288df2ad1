/*
 * Drives data exchange with a vending machine through a driver object that loadInterface creates
 * by reflection from the assembly and class named in a Protocoll. Every later call reaches that
 * driver only through methods looked up by name, so loadInterface must run first. A read or write
 * runs in two halves. receive, transmit and upload open the driver, passing this instance, and
 * start the operation. receiveOK, receiveOKDir and transmitOK fetch or release the data, close the
 * driver and update the dialog, while stopTransmit aborts. m_bTransmitting is the shared busy
 * flag, and updateMenuState mirrors it into the parent form and both text boxes.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Reflection;
using System.Resources;
using System.Threading;
using System.Globalization;
 

namespace BasisModul
{
	public class CTransfer
	{
		/// <summary>
		/// Set by loadInterface. Its passcode, securitycode and progflag are copied into the fields
		/// below at the same time.
		/// </summary>
		public Protocoll m_protocoll;
		public String 	 m_strPort;
		public String	 m_strBaud;
		public String 	 m_strTelNr;
		public String	 m_strIniFile;
		public String	 m_strDataPath;
		public String	 m_strSection;
		public String	 m_passcode;
		public String	 m_securitycode;
		public int       m_progflag;
		public bool		 m_bDelete;                    
		public	int		m_iDebugMode;
		/// <summary>
		/// Both handles are reset to the monitor's handle at the start of every receive, transmit
		/// and upload.
		/// </summary>
		public	nint	m_HWndStatus;
		public	nint	m_HWndMonitor;
		private BasisDialog m_dialog;
		private Monitor m_monitor;
		private object intfDll;
		private CIData m_IData;
		private config m_config;
		/// <summary>
		/// True from the start of an operation until its completion, abort or error handler clears
		/// it. updateMenuState and getStatus read it.
		/// </summary>
		public bool m_bTransmitting;
		public	CTransfer ( BasisDialog dialog, Monitor monitor)
		{
			m_dialog = dialog;
			m_monitor = monitor;
			m_bTransmitting= false;
		}

			
		/// <summary>
		/// Stores the connection settings and replaces the driver instance. If the assembly does
		/// not define the named class, GetType returns null and CreateInstance throws.
		/// </summary>
		public void loadInterface(Protocoll protocoll, String strPort, String strBaud, String strTelefonNr)
		{
			m_protocoll	= protocoll;
			m_strPort	= strPort;
			m_strBaud   = strBaud;
			m_strTelNr   = strTelefonNr;
			m_passcode	= protocoll.passcode;	
			m_securitycode = protocoll.securitycode;

			m_progflag  = protocoll.progflag;
			
			//Load the assembly at runtime
			    
			Assembly assem = Assembly.Load(protocoll.Assembly);
			Type p =  assem.GetType(protocoll.Class);
			intfDll = Activator.CreateInstance(p);
  		
		}
		/// <summary>
		/// Starts a read. The received data arrive later through receiveOK or receiveOKDir, which
		/// rely on the m_IData and m_config stored here.
		/// </summary>
		public void receive(CIData IData, config Iconfig)
		{
			try{				
				ResourceManager  mgr;
				mgr = new ResourceManager("BasisModul.MyMessagesBM" , typeof(BasisDialog).Assembly);   

				m_monitor.CommandLog("Start - Daten auslesen - OnReceiveStart");
				m_dialog.OnReceiveStart();
				m_dialog.TransmittingBox.Show();
				m_bTransmitting = true;
				updateMenuState();
				m_IData = IData;
				m_config = Iconfig;

				m_monitor.clearAll();

				String strMonitorText = mgr.GetString("strMsgStart");
				m_monitor.CommandLog(strMonitorText);
				m_monitor.AddStatus(strMonitorText);
				m_dialog.statusBar1.Panels[0].Text = strMonitorText;

				// Both handles point at the monitor. Neither gets a separate status window.
				m_HWndStatus = m_monitor.Handle;	
				m_HWndMonitor = m_monitor.Handle;	

				MethodInfo theMethod = intfDll.GetType().GetMethod("open");
				// open receives this CTransfer, so it must run before receiveData.
				theMethod.Invoke(intfDll, new object[] {this});

				theMethod = intfDll.GetType().GetMethod("receiveData");
				// The read list number comes from the dialog's current type. m_bDelete is passed
				// unchanged.
				theMethod.Invoke(intfDll, new object[] {m_dialog.typ.InListNr, m_bDelete} ); 
			}
			catch(System.Exception e){
				FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"EmpfangsFehler", e.Message, e.StackTrace);	
				// Undoes the busy state set above, so the dialog is not left locked after a failed
				// start.
				closeAfterError();
			}
		
		}
		/// <summary>
		/// Completes a read: fetches the driver's text, parses it into m_IData, closes the driver,
		/// then identifies the machine and prepares the data for display.
		/// </summary>
		public void receiveOK()
		{
			try{	
				
				MethodInfo theMethod = intfDll.GetType().GetMethod("getData");
				string strRet = (string) theMethod.Invoke(intfDll, null);
		
				m_dialog.richTextBox2.Text = strRet;

				m_IData.loadDataMemory(strRet);

				theMethod = intfDll.GetType().GetMethod("close");
				theMethod.Invoke(intfDll, null);

				// These run before TestForReceivedAutomat, so the identifier check sees the
				// corrected data.
				m_IData.searchfor_emptyWZ();
				m_IData.searchfor_SCPL_FSSUELM_AUSTERD();

				// erkenne den erhaltenen Automaten
				if ( false == TestForReceivedAutomat() )
				{
					m_dialog.Close();
					return;
				}

				m_IData.CompileData();
				// Both names are compared, and either match triggers the EVA 6.1 check.
				if(m_IData.m_typ.Name == "FS/SUE-LM" | m_IData.m_typ.Name == "FS/SUE/Robimat/Robimat XL")
				{
					m_IData.checkEVA61Flag();
				}
				// HG machines get the same check unless their EVA version is exactly "5.0".
				if (m_IData.m_typ.Typ == "HG")
				{
					if(m_IData.mach_EVA != "5.0")
					{
						m_IData.checkEVA61Flag();
					}
				}
				if(m_IData.m_fileType != CIData.FileType.eRawData)
				{
					// The empty-text check only applies to config and statistic data. Raw data
					// pass through even when nothing was received.
					if(strRet=="")
					{

						FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.ERROR, "COMFehler");
						ResourceManager  mgr;
						mgr = new ResourceManager("BasisModul.MyMessagesBM" , typeof(BasisDialog).Assembly);   
						m_monitor.CommandLog(mgr.GetString("strMsgCommError"));
						m_dialog.Close();
						return;
					}
					if(m_IData.m_fileType == CIData.FileType.eConfig)
					{
						int variante =  m_IData.getVariante(null);
						// A variant of 0 means none was chosen, so the dialog closes instead of
						// applying defaults.
						if(variante==0)
						{
							m_dialog.Close();
							return;
						}
						// Defaults are applied first and both flags reset after, so the freshly
						// received data count as unmodified and saved before the headers are set.
						m_IData.SetDefaults(false,variante);
						m_IData.resetModifiedFlag();
						m_IData.resetNotSavedFlag();
						m_IData.SetHeaders(variante);
					}
					// Statistics have no variant; their EVA-DTS version entries take mach_EVA.
					else if(m_IData.m_fileType == CIData.FileType.eStatistic)
						m_IData.SetHeaders(0);
				}
				m_dialog.updateTreeView();
				m_dialog.showData(m_IData);

				m_bTransmitting = false;
				m_dialog.TransmittingBox.Hide();
				updateMenuState();
			
				m_monitor.CommandLog("Ende - Daten auslesen - OnReceive");
				m_dialog.OnReceive();
			}

			catch(System.Exception e){
				FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"EmpfangsFehler", e.Message, e.StackTrace);	
			}
		}
							
		/// <summary>
		/// Variant of receiveOK where the driver's text is a directory path. The data are loaded
		/// from a .dts file the user picks there, not from memory.
		/// </summary>
		public void receiveOKDir()
		{
			try{	
				
				MethodInfo theMethod = intfDll.GetType().GetMethod("getData");
				string strRet = (string) theMethod.Invoke(intfDll, null);
		
				theMethod = intfDll.GetType().GetMethod("close");
				theMethod.Invoke(intfDll, null);
 
				OpenFileDialog openFileDialog = new OpenFileDialog();
		       
				openFileDialog.DefaultExt = "dts";
				openFileDialog.Title = "openFileDialog1.Title";
				openFileDialog.Filter = "Daten files (*.dts)|*.dts|All files (*.*)|*.*";
				// The received string only serves as the dialog's starting folder.
				openFileDialog.InitialDirectory = strRet;

				if(openFileDialog.ShowDialog() == DialogResult.OK) 
				{
					// Only the first selected file is loaded.
					m_IData.loadDataFile(openFileDialog.FileNames[0]);

					m_IData.searchfor_emptyWZ();
					m_IData.searchfor_SCPL_FSSUELM_AUSTERD();

					// erkenne den erhaltenen Automaten
					if ( false == TestForReceivedAutomat() )
					{
						m_dialog.Close();
						return;
					}

					m_IData.CompileData();
					if(m_IData.m_typ.Name == "FS/SUE-LM" | m_IData.m_typ.Name == "FS/SUE/Robimat/Robimat XL")
					{
						m_IData.checkEVA61Flag();
					}
					if (m_IData.m_typ.Typ == "HG")
					{
						if(m_IData.mach_EVA != "5.0")
						{
							m_IData.checkEVA61Flag();
						}
					}
					if(m_IData.m_fileType != CIData.FileType.eRawData)
					{
						if(m_IData.m_fileType == CIData.FileType.eConfig)
						{
							int variante =  m_IData.getVariante(null);
							if(variante==0)
							{
								m_dialog.Close();
								return;
							}
							m_IData.SetDefaults(false,variante);
							m_IData.resetModifiedFlag();
							m_IData.resetNotSavedFlag();
							m_IData.SetHeaders(variante);
						}
						else if(m_IData.m_fileType == CIData.FileType.eStatistic)
							m_IData.SetHeaders(0);
					}
					m_dialog.updateTreeView();
					m_dialog.showData(m_IData);
				}
				// Runs whether or not a file was chosen. A cancelled dialog still ends the
				// transfer and raises OnReceive.
				m_bTransmitting = false;
				m_dialog.TransmittingBox.Hide();
				updateMenuState();
				m_monitor.CommandLog("Ende - Daten auslesen - OnReceive");
				m_dialog.OnReceive();
			}

			catch(System.Exception e){
				FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"EmpfangsFehler", e.Message, e.StackTrace);	
			}
		}

		///////////////////////////////////////////////////////////////////
		public void transmit(String port, CIData IData, bool i_bModifiedOnly, int iDebugMode)
		{
			try{
				bool bVoll;
				StringBuilder sb = new StringBuilder();

				m_IData = IData;

				m_dialog.OnTransmitStart();
				m_dialog.getData(sb,i_bModifiedOnly);

				// Full mode is true only for non-raw data whose identifier starts with "HG". For
				// example, identifier "HG12" gives true and any other prefix gives false.
				if(IData.m_typ.Name == "RawData")
					bVoll = false;
				else if(IData.m_Identifier.StartsWith("HG"))
					bVoll = true;
				else
					bVoll = false;
				
				// When only changes are requested and there are none, a message is shown and the
				// driver is never opened. With i_bModifiedOnly false, even an empty buffer is
				// sent.
				if(sb.Length == 0 && i_bModifiedOnly == true)
				{
					ResourceManager  mgr;
					mgr = new ResourceManager("BasisModul.MyMessagesBM" , GetType().Assembly );   
					MessageBox.Show(mgr.GetString("strMsgNoChangedData"));
				}
		
				else
				{
					m_monitor.CommandLog("Start - Daten schreiben - OnTransmitStart");
					m_bTransmitting = true;
					updateMenuState();

					m_monitor.clearAll();
      
					// Only debug mode 0 echoes the outgoing text into richTextBox2.
					if(iDebugMode == 0)
						m_dialog.richTextBox2.Text = sb.ToString();
					m_HWndStatus = m_monitor.Handle;	
					m_HWndMonitor = m_monitor.Handle;	

					MethodInfo theMethod = intfDll.GetType().GetMethod("open");
					theMethod.Invoke(intfDll, new object[] {this} );

					theMethod = intfDll.GetType().GetMethod("transmitData");
					// The write list number comes from the dialog's current type. bVoll is the
					// full-mode flag computed above.
					theMethod.Invoke(intfDll, new object[] {m_dialog.typ.OutListNr, sb.ToString(), bVoll} ); 

					String strResource = "Start der Übertragung";
					m_monitor.AddStatus(strResource);
					m_dialog.statusBar1.Panels[0].Text = strResource;

					m_dialog.TransmittingBox.Show();
				}
			}
			catch(System.Exception e){
				FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"SendeFehler", e.Message, e.StackTrace);	
				closeAfterError();
				return;
			}
		}
		
		///////////////////////////////////////////////////////////////////
		public void upload(String port, CIData IData, String FileName, int iModule, int iCategory, int iDebugMode)
		{
			// Sends a file to the given module and category. Unlike transmit, it has no exception
			// handler, so failures propagate to the caller with the busy flag still set.
			m_bTransmitting= true;
			updateMenuState();

			m_monitor.clearAll();
			
		    if(iDebugMode == 0)
				m_dialog.richTextBox2.Text = "";
			m_HWndStatus = m_monitor.Handle;	
			m_HWndMonitor = m_monitor.Handle;	

			m_IData = IData;

			MethodInfo theMethod = intfDll.GetType().GetMethod("open");
			theMethod.Invoke(intfDll, new object[] {this} );

			theMethod = intfDll.GetType().GetMethod("uploadData");
			theMethod.Invoke(intfDll, new object[] {FileName, iModule, iCategory} ); 
			
			String strResource = "Start der Übertragung";
			
			m_monitor.AddStatus(strResource);
			m_dialog.statusBar1.Panels[0].Text = strResource; 

			
				m_dialog.TransmittingBox.Show();
			
 
		}
		/// <summary>
		/// Completes a write. The remote driver is recognised by its type name and returns text to
		/// display, while every other driver just releases its buffer.
		/// </summary>
		public void transmitOK()
		{
			try
			{
				if( intfDll.GetType().AssemblyQualifiedName.IndexOf("IntfRemote.CIntfRemote") != -1 )  
				{
					MethodInfo theMethod = intfDll.GetType().GetMethod("getData");
					string strData = (String)theMethod.Invoke(intfDll, null);
						
					m_dialog.richTextBox2.Text = strData;
				}
				else
				{
					MethodInfo theMethod = intfDll.GetType().GetMethod("releaseBuffer");
					theMethod.Invoke(intfDll, null);
				}


				MethodInfo closeMethod = intfDll.GetType().GetMethod("close");
				closeMethod.Invoke(intfDll, null);
				// The written data now count as unmodified, so a later modified-only transmit
				// finds nothing to send.
				m_IData.resetModifiedFlag();
			
				m_bTransmitting =false;

				m_dialog.TransmittingBox.Hide();
				updateMenuState();

				m_monitor.CommandLog("Ende - Daten schreiben - OnTransmit");
				m_dialog.OnTransmit();
			}		
			catch(System.Exception e){
				FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"SendeFehler", e.Message, e.StackTrace);	
			}
		}
		///////////////////////////////////////////////////////////////////
		public void stopTransmit()
		{
			MethodInfo theMethod = intfDll.GetType().GetMethod("abort");
			theMethod.Invoke(intfDll, null);
			
			MethodInfo closeMethod = intfDll.GetType().GetMethod("close");
			closeMethod.Invoke(intfDll, null);

			m_bTransmitting = false;

			if(m_monitor != null)
			{
				m_dialog.TransmittingBox.Hide();
				if(m_dialog.Visible == true)
				{
					ResourceManager  mgr;
					mgr = new ResourceManager("BasisModul.MyMessagesBM" , typeof(BasisDialog).Assembly);
					String strResource = mgr.GetString("strMsgAbort");   
					m_monitor.AddStatus(strResource);         
					m_dialog.statusBar1.Panels[0].Text = strResource;
					updateMenuState(); 
					m_monitor.CommandLog("OnIoBreak");
					m_dialog.OnIOBreak();
				}
			}
		}
		// A receive or transmit that threw never started: the driver is closed, where it was opened,
		// and the frame's receive, transmit and interface boxes are free again.
		private void closeAfterError()
		{
			try{
				// Errors from close are swallowed, so the flag and box below are always reset.
				intfDll.GetType().GetMethod("close").Invoke(intfDll, null);
			}
			catch(System.Exception){
			}
			m_bTransmitting = false;
			m_dialog.TransmittingBox.Hide();
			updateMenuState();
		}

		///////////////////////////////////////////////////////////////////
		public void updateMenuState()
		{ 
			// Calls the parent form's own updateMenuState by reflection, so the parent form must
			// define a public parameterless method of that name.
			m_dialog.ParentForm.GetType().GetMethod("updateMenuState").Invoke(m_dialog.ParentForm, null);
			m_dialog.richTextBox1.Enabled = !m_bTransmitting;
			m_dialog.richTextBox2.Enabled = !m_bTransmitting;
			// During a transfer the text boxes are disabled but keep their selection visible.
			m_dialog.richTextBox2.HideSelection = m_bTransmitting ? false : true;
			m_dialog.richTextBox1.HideSelection = m_bTransmitting ? false : true;
		}

		///////////////////////////////////////////////////////////////////
		public bool getStatus()
		{	
			return m_bTransmitting;
		}

		// erkenne den erhaltenen Automaten
		private bool TestForReceivedAutomat()
		{
			string identifier = "";
			string TypNameC = "undefined";
			string mach_EVA="";
			string TypNameR = "undefined";
			string RecIdent="";
			string RecEVA="";
			bool modified=false;

			if(m_IData.m_fileType == CIData.FileType.eConfig ||  m_IData.m_fileType== CIData.FileType.eStatistic)
			{
				
				DataObj MaDTSVers					= m_IData["DTSVersion"];
				DataObj MaDTSRev					= m_IData["DTSRevision"];
				
				identifier = m_IData.getIdentifier();
				if( identifier == null )
					return false;
			
				RecIdent = m_IData.m_Identifier;
				
				string strIdentText;
				mach_EVA = m_IData.getEVA();
				RecEVA = m_IData.mach_EVA;

				// Identical identifier and EVA version need no changes.
				if(identifier==RecIdent & mach_EVA==RecEVA)
				{
					return true;
				}
				else
				{
					if(m_IData.m_fileType == CIData.FileType.eConfig)
					{
						// Each identifier is mapped to the name of the last type in the
						// configuration whose list contains it.
						foreach( AutomatenType autoType in m_config.m_AutomatenTypen )
						{
							
							foreach (Identifier strIdent in autoType.IdentifierList)
							{
								strIdentText = strIdent.text;
								if(identifier==strIdentText)
								{
									TypNameC=autoType.Name;
								}
								if(RecIdent == strIdentText)
								{
									TypNameR=autoType.Name;
								}
							}
						}

						// Names start as "undefined", so two identifiers missing from the
						// configuration still count as the same type.
						if(TypNameC!=TypNameR)
						{
							FehlerMeldung.Fehler.Meldung (FehlerMeldung.Fehler.Art.ERROR,"WahlUngleichEmpfangenName+" , TypNameR+" != "+TypNameC, "","");
							return false;
						}
						else
						{
							if(identifier!=RecIdent)
							{
								m_IData.m_Identifier = identifier;
								modified = true;
							}

							if(mach_EVA!=RecEVA)
							{
								m_IData.mach_EVA=mach_EVA;
								if(!(MaDTSVers == null) & !(MaDTSRev == null))
								{
									// The version is split at the dot. For example, "6.1" gives
									// DTSVersion "6" and DTSRevision "1". A value without a dot
									// makes index 1 throw, and the caller's catch reports the
									// error.
									MaDTSVers.m_strValue	= mach_EVA.Split('.')[0];
									MaDTSRev.m_strValue		= mach_EVA.Split('.')[1];
								}
								modified = true;
							}

							if(modified)
								m_IData.RebuildObjList();
						}
					}
					else
					{
						// Statistic data always take the chosen identifier, so modified is always
						// true and the object list is always rebuilt here.
						m_IData.m_Identifier = identifier;
						modified = true;
						if(mach_EVA!=RecEVA)
						{
							m_IData.mach_EVA=mach_EVA;
							if(!(MaDTSVers == null) & !(MaDTSRev == null))
							{
								MaDTSVers.m_strValue	= mach_EVA.Split('.')[0];
								MaDTSRev.m_strValue		= mach_EVA.Split('.')[1];
							}
							modified = true;
						}
						if(modified)
							m_IData.RebuildObjList();
					}
				}
			}
			return true;
		}
	}
}
