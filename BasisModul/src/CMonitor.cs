/*
 * A tab page that receives custom window messages from a transfer component and turns them into
 * log output and status text. WndProc copies each data message's unmanaged buffer into a byte
 * array, frees the buffer, and hands the bytes to AddLog. AddLog writes raw receive and transmit
 * traffic to richTextBox1, and writes other data to richTextBox2 and the daily log file. Status
 * messages are mapped to display strings and may call back into CTransfer to stop a transfer,
 * confirm receipt or confirm sending. initialize must run before any message arrives, since the
 * handlers dereference the dialog and transfer objects it stores.
 */
using System;
using System.Text;
using System.IO;
using System.Diagnostics;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using FehlerMeldung;

namespace BasisModul
{
	public class Monitor : TabPage //interface
	{
    public Monitor()
    {
      bFlag = false;
      // Encoding.Default is the system ANSI code page, used both for decoding buffers for display
      // and for writing the log file.
      enc = Encoding.Default;
      b = new StringBuilder();
    }

		private const int WM_USER = 0x0400;

    /// <summary>
    /// Message numbers offset from WM_USER; WMU_START has no case in WndProc and is passed on to
    /// the base handler.
    /// </summary>
    private enum message
		{
			WMU_START			= WM_USER+100,
			WMU_STATUS		= WM_USER+101,
			WMU_DATA			= WM_USER+102,
			WMU_INFO			= WM_USER+103,
			WMU_RAWDATA_RECEIVE = WM_USER+104,
			WMU_RAWDATA_TRANSMIT= WM_USER+105
		}

		/// <summary>
		/// These codes arrive in WParam of WMU_STATUS; the negative values are outcomes, the
		/// non-negative ones are progress steps.
		/// </summary>
		private enum status
		{
			eOK					= -4,
			eTIMEOUT			= -3,
			eERROR				= -2,
			eDENIED				= -1,
			eREADY_RECEIVE		= 0,		// receive telegram
			eREADY_RECEIVEDIR	= 1,		// receive telegram with direction byte
			eREADY_SEND			= 2,		// send telegram (OLM,OLV)
			eSTART_INIT			= 3,		// initialization of OLR
			eEND_INIT			= 4,		// end of initialization
			eRECEIVE_LIST_REQUEST		= 5,	// reading one list 
			eLIST_SEND_AUTOMAT	= 6,		// sending automat list
			eLIST_RECEIVED		= 7,		// one list is received (automat, bmf, dsp, spectra)
			eSEND_LIST_REQUEST	= 8,		// one list sended (automat, bmf, dsp, spectra)
			eLIST_SEND_OLM		= 9,		// sending OLM
			eLIST_SEND			= 10,		// one list is sended (automat, bmf, dsp, spectra)
			eDIAL				= 11,
			eSTART_TRANSFER		= 12
		}

		/// <summary>
		/// Gates both CommandLog and FileLog; while it is false nothing is written to disk.
		/// </summary>
		public bool m_bShowLog;


		CTransfer		m_transfer;
		
		private Encoding enc;
		/// <summary>
		/// Reused by AddLog and cleared at the start of each receive or transmit entry.
		/// </summary>
		private StringBuilder b;

    /// <summary>
    /// True while AddLog runs; if an exception leaves it set, the next call first writes a line of
    /// exclamation marks.
    /// </summary>
    private bool bFlag;
		private string LogOrdner = System.AppDomain.CurrentDomain.BaseDirectory + "Log";
    private BasisDialog m_dialog;
		/// <summary>
		/// Status-bar text saved when an error status arrives, shown again by the next eOK.
		/// </summary>
		private string m_strBeforeErrorText;

    /// <summary>
    /// iBoxNr 0 means received, 1 means transmitted, and any other value treats the buffer as text
    /// data. Example: received bytes 0x41 0x0D in debug mode 2 give the line "R&lt;-- 41 0d"
    /// followed by "R&lt;-- A.", since control characters print as dots.
    /// </summary>
    public void AddLog(int iBoxNr, Byte[] i_buffer)
		{
			int i;
			char[] ch;

      try
      {        if( bFlag )
          m_dialog.richTextBox1.AppendText("!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!\n");        bFlag = true;        if ((iBoxNr == 0) || (iBoxNr == 1))
        {
          b.Length = 0;
          // Debug mode 2 adds a hex dump line before the character line.
          if (m_dialog.transfer.m_iDebugMode == 2)
          {
            if (iBoxNr == 0) b.Append("R<-- "); else b.Append("T--> ");
            for (i=0;i<i_buffer.Length;i++) 
              b.AppendFormat("{0:x2} ", Convert.ToInt32(i_buffer[i]));
            b.Append("\n");
          }
          if (iBoxNr == 0) b.Append("R<-- "); else b.Append("T--> ");
          ch = enc.GetChars(i_buffer);
          for (i = 0; i < ch.Length; i++)
          {
            if( ch[i] < ' ' )
              b.Append(".");
            else
              b.Append(ch[i]);
          }
          b.Append("\n");
          m_dialog.richTextBox1.Focus();
          m_dialog.richTextBox1.AppendText(b.ToString());
        }
        else
        {
          FileLog(enc.GetString(i_buffer));
          // The log file already received the text unchanged; an empty buffer throws here and is
          // reported by the catch block.
          if (i_buffer[i_buffer.Length-1] == 13) i_buffer[i_buffer.Length-1] = 0;
          m_dialog.richTextBox2.Focus();
          m_dialog.richTextBox2.AppendText(enc.GetString(i_buffer));
        }        bFlag = false;
      }
			catch(Exception fe)
			{		 
				FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Normal,"LogSchreibFehler",fe.Message,fe.StackTrace);				
			}
		}

		public void AddStatus(string strStatus)
		{
			// Status text is only added while the dialog is visible.
			if (m_dialog.Visible) m_dialog.richTextBox1.AppendText("\n***" + strStatus + "***\n");
		}

		public void clearAll()
		{
			m_dialog.richTextBox1.Clear();
			m_dialog.richTextBox2.Clear();
		}

		public void initialize(BasisDialog dialog, CTransfer transfer)
		{
			m_dialog   = dialog;
			m_transfer = transfer;
        
		}

		/// <summary>
		/// Prefixes the text with the date and long time before handing it to FileLog, so it is
		/// skipped when m_bShowLog is false.
		/// </summary>
		public void CommandLog(string s_buffer)
		{
			if (m_bShowLog)
			{
				DateTime dtNow = DateTime.Now;
				string	 t_datum = dtNow.ToString("dd.MM.yyyy");
				string	 t_zeit = dtNow.ToLongTimeString();

				string strLine = String.Format("- {0} {1}   {2}\r\n", t_datum, t_zeit, s_buffer);
			
				FileLog(strLine);
			}
		}

		/// <summary>
		/// Appends to one file per day, named yyMMdd.log, in the Log folder under the application
		/// base directory, creating the folder if needed; the file is opened and closed on every
		/// call.
		/// </summary>
		public void FileLog(string s_buffer)
		{
			try
			{
				if (m_bShowLog)
				{
					DateTime dtNow = DateTime.Now;		//Datum 
					string strDay = dtNow.ToString("yyMMdd");

					string strLogName = strDay + ".log";
					string logfile = LogOrdner + @"\" + strLogName;

					if (!Directory.Exists(LogOrdner))
						Directory.CreateDirectory(LogOrdner);

					StreamWriter logFile = new StreamWriter(logfile, true, Encoding.Default);

					// Text from the first NUL character onward is dropped.
					if (!(s_buffer.IndexOf(Convert.ToChar(0)) == -1))
					{
						s_buffer = s_buffer.Substring(0,s_buffer.IndexOf(Convert.ToChar(0)));
					}

					logFile.Write(s_buffer);
					logFile.Close();
				}
			}
			catch(Exception fe)
			{		 
				FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Normal,"LogSchreibFehler",s_buffer,fe.Message,fe.StackTrace);				
			}
		}

		/// <summary>
		/// Deletes each file in the Log folder created more than 30 whole days ago; an exception on
		/// any file ends the loop through the catch block.
		/// </summary>
		public void PrüfeLog()
		{
			try
			{
				if (Directory.Exists(LogOrdner))
				{
					string[] files = Directory.GetFiles(LogOrdner);

					for (int i = 0; i < files.Length; i++)
					{
						DateTime d_time = File.GetCreationTime(files[i]);
						long diff = Monitor.DateDiff(d_time, DateTime.Now);

						if (diff > 30)
							File.Delete(files[i]);
					}
				}
			}
			catch(Exception fe)
			{		 
				FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Normal,"LogEntfFehler",fe.Message,fe.StackTrace);				
			}
		}

		/// <summary>
		/// Whole days from StartDate to EndDate, truncated toward zero; 30 days and 23 hours gives
		/// 30, which PrüfeLog still keeps.
		/// </summary>
		public static long DateDiff(DateTime StartDate, DateTime EndDate)
		{
			TimeSpan dtTimeSpan = new TimeSpan(EndDate.Ticks - StartDate.Ticks);

			return dtTimeSpan.Days;
		}

		protected override void WndProc(ref Message m)
		{
			try
			{
				Byte[] buffer;
				string s_buffer,strListNr;

				switch(m.Msg) 
				{
				// For data messages WParam holds the byte count and LParam an unmanaged HGlobal
				// buffer, which is freed here after copying.
				case(int)message.WMU_RAWDATA_RECEIVE:
					buffer = new Byte[m.WParam.ToInt32()];
					Marshal.Copy(m.LParam,buffer,0,m.WParam.ToInt32());
					AddLog(0,buffer);
					Marshal.FreeHGlobal(m.LParam);
					break;

				case(int)message.WMU_RAWDATA_TRANSMIT:
					buffer = new Byte[m.WParam.ToInt32()];
					Marshal.Copy(m.LParam,buffer,0,m.WParam.ToInt32());
					AddLog(1,buffer);
					Marshal.FreeHGlobal(m.LParam);
					break;

				case(int)message.WMU_DATA:
					buffer = new Byte[m.WParam.ToInt32()];
					Marshal.Copy(m.LParam,buffer,0,m.WParam.ToInt32());
					AddLog(2,buffer);
					Marshal.FreeHGlobal(m.LParam);
					break;

				// LParam points to a NUL-terminated ANSI string, freed after it is displayed.
				case(int)message.WMU_INFO:
					s_buffer = Marshal.PtrToStringAnsi(m.LParam);
					m_dialog.richTextBox1.AppendText("\n*** Info: " + s_buffer);
					Marshal.FreeHGlobal(m.LParam);
					break;

				case(int)message.WMU_STATUS:
					// LParam carries a list number for list statuses and an error code for eERROR.
					strListNr = m.LParam.ToString();

					switch((status)m.WParam.ToInt32())
					{
					case status.eTIMEOUT:
						s_buffer = "Timeout";
						m_transfer.stopTransmit();
						break;
					case status.eERROR:
						// Codes 1000 to 1002 get specific texts; any other code shows plain
						// "Error".
						switch((int)m.LParam)
						{
						case 1000:
							s_buffer = "Error BinaryNull";
							break;
            case 1001:
              s_buffer = "Error open COM";
              break;
            case 1002:
              s_buffer = "Error MDB-FTL block retrycount = 10 : ABORTED";
              break;
            default:
							s_buffer = "Error";
							break;
						}
            // Keeps the status-bar text from before the error so a later eOK can put it back.
            if (m_dialog.IsMdiChild) m_strBeforeErrorText = m_dialog.statusBar1.Panels[0].Text;
            m_transfer.stopTransmit();
						break;

					// Restores the saved text once and clears it; otherwise the result is empty,
					// which leaves the status bar unchanged.
					case status.eOK:
						if (!string.IsNullOrEmpty(m_strBeforeErrorText))
						{
							s_buffer = m_strBeforeErrorText;
							m_strBeforeErrorText = "";
						}
						else
							s_buffer = "";
						break;

					case status.eDENIED:
						s_buffer = "Denied";
						break;
					
					case status.eDIAL:
						s_buffer = "Anwahl";
						break;

					case status.eSTART_TRANSFER:
						s_buffer = "Datenübertragung";
						break;
					
					// LParam 0 marks the transfer as complete; the callback runs only while a
					// transmission is active.
					case status.eREADY_RECEIVE:
						if((int)m.LParam==0) 
							s_buffer = "Datenübertragung vollständig";
						else
							s_buffer = "";
						if (m_transfer.m_bTransmitting) m_transfer.receiveOK();
						break;
					
					case status.eREADY_RECEIVEDIR:
						s_buffer = "Datenübertragung vollständig";
						if (m_transfer.m_bTransmitting) m_transfer.receiveOKDir();
						break;

					case status.eREADY_SEND:																
						Trace.WriteLine("CIntfMdb.status.eREADY_SEND");
						s_buffer = "Datenübertragung vollständig";
						m_transfer.transmitOK();
						break;
							
					case status.eSTART_INIT:
						s_buffer = "Initialisierung der Schnittstelle";
						break;
					
					case status.eEND_INIT:
						s_buffer = "Initialisierung abgeschlossen";
						break;
					
					case status.eRECEIVE_LIST_REQUEST:
						s_buffer = "Lese Liste " + strListNr;
						break;
									
					case status.eLIST_SEND_AUTOMAT:
						s_buffer = "Empfange Liste " + strListNr;
						break;
					
					case status.eLIST_RECEIVED:
						s_buffer = "Liste " + strListNr + " empfangen";
						break;

					case status.eSEND_LIST_REQUEST:
						s_buffer = "Sende Liste " + strListNr;
						break;
					
					case status.eLIST_SEND_OLM:
						s_buffer = "";
						break;
					
					case status.eLIST_SEND:
						s_buffer = "";
						break;

					// Unknown codes are shown as their number.
					default:
						s_buffer = m.WParam.ToInt32().ToString();
						break;
					}

					// Empty strings leave the status bar alone, and nothing is shown when the
					// dialog is not an MDI child.
					if (s_buffer.Length > 0)
					{
            if (m_dialog.IsMdiChild)
            {
              m_dialog.statusBar1.Panels[0].Text = s_buffer;
              AddStatus(s_buffer);
            }
					}
					break;

				// Messages not handled here, including WMU_START, go to the base handler.
				default:
					base.WndProc(ref m);
					break;
				}
			}
			catch(Exception fe)
			{		 
				FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Kritisch,"SysMessageFehler+",m.ToString(),fe.Message,fe.StackTrace);				
			}
		}	// end WndProc
	}
}
