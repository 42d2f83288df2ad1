/*
 * Each test drives CTransfer the way the frame's handlers do after their checks, against a generic
 * RawData dialog whose protocol reads and writes machine.dts in a temporary data folder. The
 * constructor builds the frame, dialog, type and transfer settings and writes the machine text;
 * Wait pumps the message loop until m_bTransmitting drops. The tests then check the loaded values,
 * the log text, the status panel and what is left in the file.
 */
using System;
using System.IO;
using System.Windows.Forms;
using BasisModul;
using Xunit;

namespace Transfer.Tests
{
	/// <summary>
	/// The transfer jobs as Form1's handlers run them after their checks: CTransfer with the driver
	/// that Zenmeto.ini names (the stand-in) and the machine's data in the data folder.
	/// </summary>
	public partial class TransferTests : IDisposable
	{
		// Form1's part for CTransfer: the MDI frame whose updateMenuState it calls.
		public class Frame : Form { public void updateMenuState() { } }

		/// <summary>
		/// A header and one CA2 record whose fields 12 and 3 come back as CA2*1 and CA2*2; a
		/// transmit of 99 into CA2*1 must give CA2*99*3.
		/// </summary>
		const string DTS = "DXS*RAW1*VA*6*1\r\nCA2*12*3\r\n";
		/// <summary>
		/// IsMdiContainer must be true, because WinForms rejects a form as MdiParent otherwise.
		/// </summary>
		readonly Frame frame = new Frame { IsMdiContainer = true };
		readonly BasisDialog dialog = new BasisDialog();
		readonly CIData data = new CIData();
		readonly config cfg = new config();
		/// <summary>
		/// xUnit makes a new instance for each test, so each test gets its own random folder, and
		/// Dispose deletes it.
		/// </summary>
		readonly string daten = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		readonly string machine;

		public TransferTests()
		{
			AutomatenType raw = new AutomatenType { Name = "RawData", bGeneric = true };
			raw.InListNr[0] = 1;
			raw.InListNr[1] = 3;
			raw.OutListNr[0] = 1;
			data.LoadTypeFile(raw, cfg.m_iLangIdx);
			data.m_fileType = CIData.FileType.RawData;
			dialog.typ = raw;
			dialog.MdiParent = frame;
			dialog.init(data, cfg, "");
			frame.Show();
			dialog.Show();
			CTransfer t = dialog.transfer;
			t.loadInterface((Protocoll)cfg.m_Protocolls[0], "COM1", "9600", "");
			t.m_strSection = "Protocoll1";
			t.m_strIniFile = cfg.m_BasePath + "\\Zenmeto.ini";
			t.m_strDataPath = daten;
			t.m_iDebugMode = 1;
			machine = Path.Combine(daten, "machine.dts");
			// The folder and file are created last, so a test can delete either one to force a
			// failure.
			Directory.CreateDirectory(daten);
			File.WriteAllText(machine, DTS);
		}

		public void Dispose()
		{
			frame.Dispose();
			// The Exists check is needed because NoMachineOnTheLineIsATimeout deletes the folder
			// itself.
			if (Directory.Exists(daten)) Directory.Delete(daten, true);
		}

		// Runs the message loop until the transfer has ended (or for the given time).
		void Wait(double seconds = 10)
		{
			DateTime end = DateTime.Now.AddSeconds(seconds);
			// Returns at the deadline even while still transmitting, so tests that need the end
			// state assert m_bTransmitting themselves.
			while (dialog.transfer.m_bTransmitting && DateTime.Now < end)
				Application.DoEvents();
		}

		string Status { get { return dialog.statusBar1.Panels[0].Text; } }

		[Fact]
		public void ReceiveShowsTheMachinesDataAndLeavesIt()
		{
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.Equal("12", data["CA2*1"].m_strValue);
			Assert.Contains("R<-- DXS*RAW1", dialog.richTextBox1.Text);
			Assert.Equal("Datenübertragung vollständig", Status);
			// Without m_bDelete the machine's text stays exactly as written.
			Assert.Equal(DTS, File.ReadAllText(machine));
		}

		[Fact]
		public void ReceiveWithDeleteEmptiesTheMachine()
		{
			dialog.transfer.m_bDelete = true;
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.Equal("3", data["CA2*2"].m_strValue);
			Assert.Equal("", File.ReadAllText(machine));
		}

		[Fact]
		public void TransmitStoresTheTextOnTheMachine()
		{
			data.loadDataMemory(DTS);
			data.CompileData();
			data["CA2*1"].m_strValue = "99";
			data["CA2*1"].m_bModified = true;
			dialog.transfer.transmit("COM1", data, false, 1);
			Wait();
			Assert.Contains("CA2*99*3", File.ReadAllText(machine));
			Assert.False(data["CA2*1"].m_bModified);
			Assert.Contains("T--> ", dialog.richTextBox1.Text);
		}

		[Fact]
		public void StopEndsTheReceiveBeforeAnythingIsDeleted()
		{
			dialog.transfer.m_bDelete = true;
			dialog.transfer.receive(data, cfg);
			// Stopped at once after the start; Wait(1) plus one more second of events lets any
			// late steps run before the checks.
			dialog.transfer.stopTransmit();
			Wait(1);
			DateTime end = DateTime.Now.AddSeconds(1);
			while (DateTime.Now < end)
				Application.DoEvents();
			Assert.False(dialog.transfer.m_bTransmitting);
			Assert.Null(data["CA2*1"]);
			Assert.Equal(DTS, File.ReadAllText(machine));
		}

		[Fact]
		public void MissingDataIsAnErrorThatStopsTheTransfer()
		{
			// A missing file in an existing folder gives Error, while a missing folder gives
			// Timeout.
			File.Delete(machine);
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.False(dialog.transfer.m_bTransmitting);
			Assert.Equal("Error", Status);
			Assert.Null(data["CA2*1"]);
		}

		[Fact]
		public void NoMachineOnTheLineIsATimeout()
		{
			Directory.Delete(daten, true);
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.False(dialog.transfer.m_bTransmitting);
			Assert.Equal("Timeout", Status);
		}

		// The EOP interface of Zenmeto.ini receives through CTransfer to its end; with no line
		// (the native stand-in) nothing arrives.
		[Fact]
		public void EopReceiveEndsWithNothingReceived()
		{
			// Switches to the third configured protocol; the status still reads complete while
			// richTextBox2 stays empty.
			dialog.transfer.loadInterface((Protocoll)cfg.m_Protocolls[2], "COM1", "9600", "");
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.False(dialog.transfer.m_bTransmitting);
			Assert.Equal("Datenübertragung vollständig", Status);
			Assert.Equal("", dialog.richTextBox2.Text);
		}
	}
}
