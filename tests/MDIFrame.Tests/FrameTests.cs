/*
 * Drives Form1's interface, phone-book, monitor, log and transfer jobs on a shown frame: handlers
 * without checks are invoked by name, and the checked jobs are replayed with OpenChild, OpenRaw
 * and Transfer. The constructor keeps the text of the program files these jobs write, null for
 * absent ones, and Dispose rewrites or deletes each of them. Transfers are polled through Until,
 * which pumps the message loop until a condition holds or ten seconds pass. Many assertions read
 * the settings back through a new config (Saved) or the frame's private controls (Field).
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using BasisModul;
using Xunit;

// Each test builds a frame of its own on the one Windows Forms message loop.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace MDIFrame.Tests
{
	/// <summary>
	/// The frame's transfer jobs behind the licence checks: the unchecked handlers of Form1 are
	/// called themselves; of the checked ones (FileMonitor, FileReceive, FileTransmit, stopTransfer,
	/// softwareUpdate) the tests do the part after the checks, with Form1's fields and methods.
	/// </summary>
	public class FrameTests : IDisposable
	{
		/// <summary>
		/// Binding flags for every reflective lookup, private and public instance members alike.
		/// </summary>
		const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;
		/// <summary>
		/// The output folder, trimmed of a trailing '/' and given exactly one, so names such as
		/// daten/machine.dts can be appended directly.
		/// </summary>
		readonly string bin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/') + "/";
		/// <summary>
		/// Maps each relative name to its text before the test, or null when absent; Dispose
		/// restores from it, and TransmitOfChangesWithoutChangesSendsNothing compares the machine
		/// file to it.
		/// </summary>
		readonly Dictionary<string, string> kept = new Dictionary<string, string>();
		readonly Messages msg = new Messages();
		readonly Form1 frame;
		readonly config cfg;

		public FrameTests()
		{
			// The program's files that the jobs change; absent ones are removed again.
			foreach (string f in new[] { "Settings.ini", "address.csv", "daten/machine.dts", "fw.rem", "daten/fw.rem", "fw.prt" })
				kept[f] = File.Exists(bin + f) ? File.ReadAllText(bin + f) : null;
			// The files are read before the frame is built, so the kept text is the state from
			// before this test.
			frame = new Form1();
			frame.Show();
			cfg = frame.m_config;
		}

		public void Dispose()
		{
			frame.Dispose();
			msg.Dispose();
			foreach (KeyValuePair<string, string> f in kept)
				if (f.Value == null) File.Delete(bin + f.Key); else File.WriteAllText(bin + f.Key, f.Value);
		}

		/// <summary>
		/// Looks the name up on Form1 alone, so a private field declared in a base class would not
		/// be found.
		/// </summary>
		T Field<T>(string name) { return (T)typeof(Form1).GetField(name, Any).GetValue(frame); }
		object Call(string name, params object[] args) { return typeof(Form1).GetMethod(name, Any).Invoke(frame, args); }
		/// <summary>
		/// Invokes an event handler with the frame as sender and empty arguments.
		/// </summary>
		void Handler(string name) { Call(name, frame, EventArgs.Empty); }
		/// <summary>
		/// Reads a key through a newly built config instead of the frame's cfg.
		/// </summary>
		static string Saved(string key) { return new config().getSetting(key); }
		static void Click(Form f, string button) { ((Button)f.GetType().GetField(button, Any).GetValue(f)).PerformClick(); }
		/// <summary>
		/// The transfer's private intfDll; tests compare its identity to see whether a new driver
		/// was loaded.
		/// </summary>
		static object Driver(CTransfer t) { return typeof(CTransfer).GetField("intfDll", Any).GetValue(t); }
		string Machine { get { return File.ReadAllText(bin + "daten/machine.dts"); } }

		/// <summary>
		/// Returns quietly when ten seconds pass, so every caller asserts the outcome afterwards.
		/// </summary>
		static void Until(Func<bool> done)
		{
			DateTime end = DateTime.Now.AddSeconds(10);
			while (!done() && DateTime.Now < end)
				Application.DoEvents();
		}

		// createBasisDialog, LoadTypeFile and showDialog's steps after its check: the child gets
		// the data and the settings and loads the driver of the chosen interface.
		BasisDialog OpenChild(AutomatenType typ, CIData data, string file = null)
		{
			// The data goes into the frame's m_dataObj before createBasisDialog runs.
			typeof(Form1).GetField("m_dataObj", Any).SetValue(frame, data);
			BasisDialog dialog = (BasisDialog)Call("createBasisDialog", typ);
			data.LoadTypeFile(dialog.typ, cfg.m_iLangIdx);
			dialog.MdiParent = frame;
			dialog.init(data, cfg, file);
			dialog.Show();
			Call("updateProtokoll");
			return dialog;
		}

		// FileMonitor: the generic dialog for raw data.
		BasisDialog OpenRaw()
		{
			// The generic BasisDialog from BasisModul under the name RawData, with raw-data data.
			return OpenChild(new AutomatenType { Name = "RawData", bGeneric = true, ClassDialog = "BasisModul.BasisDialog", AssemblyDialog = "BasisModul" },
				new CIData { m_fileType = CIData.FileType.RawData });
		}

		// What FileReceive, FileTransmit and softwareUpdate give the active child's transfer.
		CTransfer Transfer()
		{
			CTransfer t = ((BasisDialog)frame.ActiveMdiChild).transfer;
			// Section is "Protocoll" and the 1-based index of the chosen interface: index 1 gives
			// Protocoll2.
			t.m_strSection = "Protocoll" + (Field<ComboBox>("InOutInterface").SelectedIndex + 1);
			// Ini file and data folder lie under the base path, joined with backslashes.
			t.m_strIniFile = cfg.m_BasePath + "\\Zenmeto.ini";
			t.m_strDataPath = cfg.m_BasePath + "\\daten";
			// Hex is checked first: 2 for hex, 1 for ASCII, 0 for neither.
			t.m_iDebugMode = Field<MenuItem>("menuItemMonHex").Checked ? 2 : Field<MenuItem>("menuItemMonAscii").Checked ? 1 : 0;
			return t;
		}

		[Fact]
		public void InterfacePortAndBaudAreSavedAndGiveTheOpenDialogANewDriver()
		{
			BasisDialog dialog = OpenRaw();
			// Kept to show later that the interface change loads another driver.
			object driver = Driver(dialog.transfer);
			// A number, spaces and a name in parentheses; the transfer is expected to get the
			// number alone.
			Field<ComboBox>("cTelefonnr").Text = "0123456789   (Werkstatt)";
			Field<ComboBox>("Port").SelectedIndex = 1;
			Field<ComboBox>("comboBoxBaud").SelectedIndex = 2;
			Handler("InOutInterface_SelectedIndexChanged");	// builds the boxes again from the settings
			CTransfer t = dialog.transfer;
			Assert.Equal(new[] { "COM2", "38400", "0123456789" }, new[] { t.m_strPort, t.m_strBaud, t.m_strTelNr });
			Assert.NotSame(driver, Driver(t));
			// Saved as interface 0, port index 1 and baud index 2.
			Assert.Equal(new[] { "0", "1", "2" }, new[] { Saved("Protocoll"), Saved("Port0"), Saved("BaudRate0") });
		}

		[Fact]
		public void RemoteInterfaceOffersThePhoneBookAndCompletesATypedNumber()
		{
			// Zenmeto.ini's [Protocoll2] is the modem interface.
			Field<ComboBox>("InOutInterface").SelectedIndex = 1;
			ComboBox tel = Field<ComboBox>("cTelefonnr");
			Assert.True(tel.Visible && Field<Button>("cTelefonbuch").Visible);
			Assert.False(Field<ComboBox>("comboBoxBaud").Visible);
			Assert.Equal("COM1", Field<ComboBox>("Port").Text);
			// A bare number is completed with its phone-book name and saved as TelNo0.
			tel.Text = "0123456789";
			Handler("cTelefonnr_TextChanged");
			Assert.Equal("0123456789   (Werkstatt)", tel.Text);
			Assert.Equal(tel.Text, Saved("TelNo0"));
		}

		[Fact]
		public void PhoneBookIsEditedSavedAndGivesThePickedNumber()
		{
			msg.Answer = f =>
			{
				if (!(f is Telefonbuch)) return false;
				DataGrid grid = (DataGrid)typeof(Telefonbuch).GetField("addressList", Any).GetValue(f);
				DataTable table = ((DataSet)grid.DataSource).Tables["AdressTabelle"];
				// Renames the first row, adds a row and saves the book before a number is picked.
				table.Rows[0]["Name"] = "Werkstatt Nord";
				table.Rows.Add("0987654", "Kunde");
				Click(f, "cSpeichern");
				// Sorted by name, as a click on its header does: Kunde is the grid's first row.
				((DataView)((CurrencyManager)grid.BindingContext[grid.DataSource, grid.DataMember]).List).Sort = "Name";
				// Cell (0,0) of the view sorted by name, the Kunde row.
				grid.CurrentCell = new DataGridCell(0, 0);
				Click(f, "ButtonOK");
				return true;
			};
			Handler("cTelefonbuch_Click");
			string book = File.ReadAllText(bin + "address.csv");
			Assert.Contains("0123456789;Werkstatt Nord", book);
			Assert.Contains("0987654;Kunde", book);
			// The picked entry becomes TelNo0 as number, three spaces and the name in parentheses.
			Assert.Equal("0987654   (Kunde)", Saved("TelNo0"));
			// The frame's list now holds the two entries.
			Assert.Equal(2, Field<TelefonList>("m_TelefonList").iDataLength);
		}

		[Fact]
		public void ExtrasMenuSavesMonitorAndLogAndTheLogFilesAreKept30Days()
		{
			string log = AppDomain.CurrentDomain.BaseDirectory + "Log/";	// the Monitor's folder
			Directory.CreateDirectory(log);
			File.WriteAllText(log + "old.log", "");
			// Mono takes the earlier of write and change time as the creation time.
			File.SetLastWriteTime(log + "old.log", DateTime.Now.AddDays(-31));
			// Form1_Load is expected to delete log files older than 30 days.
			Handler("Form1_Load");
			Assert.False(File.Exists(log + "old.log"));
			// Turns the ASCII monitor on and the log off.
			Handler("menuItemMonAscii_Click");
			Handler("menuItemLog_Click");
			Assert.Equal(new[] { "1", "0" }, new[] { Saved("Monitor"), Saved("ShowLog") });
			Assert.False(Field<MenuItem>("menuItemMonHex").Checked || cfg.m_bShowLog || frame.PgMonitor.m_bShowLog);
			Handler("menuItemLog_Click");
			frame.PgMonitor.CommandLog("Log wieder an");
			// Today's log file is named from the date as yyMMdd.
			Assert.Contains("Log wieder an", File.ReadAllText(log + DateTime.Now.ToString("yyMMdd") + ".log"));
		}

		[Fact]
		public void ReceiveIntoTheOpenDialogAsksForTheListsAndShowsTheTrafficInHex()
		{
			msg.Answer = f =>
			{
				// Answers the list choice by ticking list 3 and OK.
				if (!(f is RawData)) return false;
				((CheckBox)typeof(RawData).GetField("cbList3", Any).GetValue(f)).Checked = true;
				Click(f, "btOk");
				return true;
			};
			BasisDialog dialog = OpenRaw();
			// FileReceive(false) after its checks, with a dialog open.
			CIData data = dialog.getDataObj();
			dialog.OnClearData();
			dialog.performDG1Layout();
			dialog.clearData();
			dialog.updateTreeView();
			dialog.showData(data);
			// The form starts from the type's InListNr, and the 16 list numbers it returns are
			// copied back.
			RawData raw = new RawData(dialog.typ.InListNr);
			Assert.Equal(DialogResult.OK, raw.ShowDialog());
			Array.Copy(raw.ListNrArray, dialog.typ.InListNr, 16);
			CTransfer t = Transfer();
			t.receive(data, cfg);
			// Receive is disabled while the transfer runs.
			Assert.False(Field<ToolBarButton>("receiveButton").Enabled);
			Until(() => !t.m_bTransmitting);
			Assert.Contains("***Lese Liste 3***", dialog.richTextBox1.Text);
			Assert.Contains("R<-- 44 58 53 2a ", dialog.richTextBox1.Text);	// "DXS*"
			Assert.StartsWith("DXS*HG2540", dialog.richTextBox2.Text);
			Assert.Equal("8401", data["Variante*1"].m_strValue);
			Assert.True(Field<ToolBarButton>("receiveButton").Enabled);
		}

		[Fact]
		public void TransmitOfChangesWithTheMonitorOffShowsTheSentText()
		{
			BasisDialog dialog = OpenRaw();
			CIData data = dialog.getDataObj();
			data.loadDataMemory(Machine);
			data.CompileData();
			// One entry is changed and flagged modified, so changes-only has something to send.
			data["Variante*1"].m_strValue = "1";
			data["Variante*1"].m_bModified = true;
			Handler("menuItemMonAus_Click");
			// FileTransmit(true) after its check.
			dialog.performDG1Layout();
			CTransfer t = Transfer();
			// true asks for changed entries only.
			t.transmit(Field<ComboBox>("Port").Text, data, true, t.m_iDebugMode);
			Until(() => !t.m_bTransmitting);
			Assert.Equal("0", Saved("Monitor"));
			Assert.Contains("Variante*1", dialog.richTextBox2.Text);
			Assert.DoesNotContain("WahlBez", dialog.richTextBox2.Text);
			// The machine takes over the change and keeps the rest.
			Assert.Contains("Variante*1", Machine);
			Assert.Contains("WahlBez_1*Kaffee", Machine);
			// With the monitor off, no outgoing traffic lines appear.
			Assert.DoesNotContain("T--> ", dialog.richTextBox1.Text);
		}

		[Fact]
		public void StopTransferEndsTheReceiveAndFreesTheMenus()
		{
			BasisDialog dialog = OpenRaw();
			CTransfer t = Transfer();
			t.receive(dialog.getDataObj(), cfg);
			// Stop is enabled while the receive runs.
			Assert.True(Field<ToolBarButton>("stopTransferButton").Enabled);
			// stopTransfer after its check.
			((BasisDialog)frame.ActiveMdiChild).transfer.stopTransmit();
			Assert.Equal("Übertragung abgebrochen", dialog.statusBar1.Panels[0].Text);
			Assert.False(Field<ToolBarButton>("stopTransferButton").Enabled);
			// After stopping, stop is disabled and receive is free again.
			Assert.True(Field<ToolBarButton>("receiveButton").Enabled);
		}

		[Fact]
		public void UploadDialogTakesTheRememberedFileAndTheDriverGetsIt()
		{
			File.WriteAllText(bin + "fw.rem", "Firmware");
			// UploadFile names the file the Upload form is expected to start with.
			cfg.saveSetting("UploadFile", bin + "fw.rem");
			msg.Answer = f =>
			{
				if (!(f is Upload)) return false;
				// Later, so that the box of a refused OK is answered too; a refused OK ends in Cancel.
				f.BeginInvoke((MethodInvoker)delegate { Click(f, "buttonOK"); if (f.DialogResult != DialogResult.OK) f.DialogResult = DialogResult.Cancel; });
				return true;
			};
			// softwareUpdate after its checks, the IntfRemote branch of [Protocoll2].
			Field<ComboBox>("InOutInterface").SelectedIndex = 1;
			Upload upload = new Upload(cfg, frame.m_rm);
			Assert.Equal(DialogResult.OK, upload.ShowDialog());
			Assert.Equal(0, upload.Module);	// strModuleRemoteCtrl, from the extension
			File.WriteAllText(bin + "fw.prt", "Drucker");
			// Switching UploadFile to fw.prt makes a second form choose module 3.
			cfg.saveSetting("UploadFile", bin + "fw.prt");
			using (Upload printer = new Upload(cfg, frame.m_rm))
			{
				Assert.Equal(DialogResult.OK, printer.ShowDialog());
				Assert.Equal(3, printer.Module);	// strModulePrinter
			}
			// A generic Softwareupload type that borrows the descriptor file of the first
			// configured type.
			AutomatenType typ = new AutomatenType { Name = "Softwareupload", bGeneric = true, ClassDialog = "BasisModul.BasisDialog", AssemblyDialog = "BasisModul",
				DescriptorFile = ((AutomatenType)cfg.m_AutomatenTypen[0]).DescriptorFile };
			CIData data = new CIData();
			BasisDialog dialog = OpenChild(typ, data, upload.FileName);
			CTransfer t = Transfer();
			t.upload(Field<ComboBox>("Port").Text, data, upload.FileName, upload.Module, upload.Category, t.m_iDebugMode);
			Until(() => !t.m_bTransmitting);
			// The uploaded text arrives as daten/fw.rem.
			Assert.Equal("Firmware", File.ReadAllText(bin + "daten/fw.rem"));
			Assert.Equal("Datenübertragung vollständig", dialog.statusBar1.Panels[0].Text);
		}

		[Fact]
		public void UpdateThroughAnotherInterfaceStartsSerwin()
		{
			// The chosen interface is not IntfRemote, so this is the branch that starts
			// serwin.exe.
			Assert.NotEqual("IntfRemote.CIntfRemote", ((Protocoll)cfg.m_Protocolls[Field<ComboBox>("InOutInterface").SelectedIndex]).Class);
			// softwareUpdate after its checks, the other branch.
			using (Process serwin = Process.Start(cfg.m_BasePath + "\\serwin.exe", ""))
			{
				// Waits up to 20 seconds and expects exit code 0.
				Assert.True(serwin.WaitForExit(20000));
				Assert.Equal(0, serwin.ExitCode);
			}
		}

		[Fact]
		public void ReceivedDataOfAnotherTypeIsReportedAndItsDialogClosed()
		{
			// A KG100 type added to config, using the HG2540 descriptor file.
			AutomatenType kg = new AutomatenType { Name = "KG100", Typ = "KG", ClassDialog = "BasisModul.BasisDialog", AssemblyDialog = "BasisModul", DescriptorFile = "HG2540_Descr.csv" };
			kg.IdentifierList.Add(new Identifier { text = "KG100" });
			cfg.m_AutomatenTypen.Add(kg);
			// FileReceive(false) after its checks, no dialog open and KG100 chosen in AutomatenAuswahl;
			// the machine sends HG2540 data.
			BasisDialog dialog = OpenChild(kg, new CIData { m_fileType = CIData.FileType.Config, m_Identifier = "KG100", mach_EVA = "5.0" });
			Transfer().receive(dialog.getDataObj(), cfg);
			// The transfer disposes the dialog when the received identifier does not match.
			Until(() => dialog.IsDisposed);
			Assert.True(dialog.IsDisposed);
			// msg.All must hold the mismatch in the form "KG100 != HG2540".
			Assert.Contains("KG100 != HG2540", msg.All);
		}

		[Fact]
		public void ReceivedStatisticsOfEva61ShowItOnTheGeneralTab()
		{
			// The machine file holds an EVA 6.1 statistics header for this test; Dispose restores
			// it.
			File.WriteAllText(bin + "daten/machine.dts", "DXS*SC20*VA*6*1\r\nID1*7788*SC20*SC20/V1.00\r\nWaehrung*EUR\r\nNachkommastellen*2\r\n");
			// FileReceive(false) after its checks, no dialog open and statistics chosen in AutomatenAuswahl.
			BasisDialog dialog = OpenChild(cfg.m_StatisticTyp, new CIData { m_fileType = CIData.FileType.Statistic, mach_EVA = "5.0" });
			CTransfer t = Transfer();
			t.receive(dialog.getDataObj(), cfg);
			Until(() => !t.m_bTransmitting);
			// The page is selected and the loop pumped until it is visible, before the tab's
			// TextWert is read.
			TabPage page = (TabPage)dialog.GetType().GetProperty("tpStatistik", Any).GetValue(dialog);
			((TabControl)page.Parent).SelectedTab = page;
			Until(() => page.Visible);
			object tab = dialog.GetType().GetProperty("StatEvadts", Any).GetValue(dialog);
			Assert.Equal("6.1", tab.GetType().GetProperty("TextWert").GetValue(tab));
			// The dialog's assembly records Eva6_1 in the static EvaState.
			Assert.Equal("Eva6_1", dialog.GetType().Assembly.GetType("ModulLantario.mod_Declare").GetField("EvaState").GetValue(null).ToString());
		}

		[Fact]
		public void TransmitOfChangesWithoutChangesSendsNothing()
		{
			BasisDialog dialog = OpenRaw();
			CIData data = dialog.getDataObj();
			data.loadDataMemory(Machine);
			data.CompileData();
			CTransfer t = Transfer();
			t.transmit(Field<ComboBox>("Port").Text, data, true, t.m_iDebugMode);
			// With nothing modified, the transfer reports that there is nothing to send and never
			// starts.
			Assert.Contains("Es gibt keine geänderten Daten zum Senden.", msg.All);
			Assert.False(t.m_bTransmitting);
			// The machine file is exactly as it was before the test.
			Assert.Equal(kept["daten/machine.dts"], Machine);
		}
	}
}
