using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	/// <summary>
	/// HG machines (Cis500) through the frame's jobs behind the licence checks: receive into a new
	/// and into the open window, a new data set of a variant of another machine type, and the
	/// machine page of a new data set.
	/// </summary>
	public class HgMachinesTests : IDisposable
	{
		const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;
		readonly Messages msg = new Messages();
		readonly Form1 frame;
		readonly config cfg;

		public HgMachinesTests()
		{
			frame = new Form1();
			frame.Show();
			cfg = frame.m_config;
			msg.Texts.Clear();	// the checksum message of the rebuilt exe
		}

		public void Dispose()
		{
			frame.Dispose();
			msg.Dispose();
		}

		object Call(string name, params object[] args) { return typeof(Form1).GetMethod(name, Any).Invoke(frame, args); }
		CIData Data { get { return (CIData)typeof(Form1).GetField("m_dataObj", Any).GetValue(frame); } }
		static T Field<T>(object o, string name) { return (T)o.GetType().GetField(name, Any).GetValue(o); }

		static void Until(Func<bool> done)
		{
			DateTime end = DateTime.Now.AddSeconds(10);
			while (!done() && DateTime.Now < end)
				Application.DoEvents();
		}

		// createBasisDialog, LoadTypeFile and showDialog after its check; prepare runs between.
		BasisDialog Show(CIData data, Action prepare = null)
		{
			typeof(Form1).GetField("m_dataObj", Any).SetValue(frame, data);
			BasisDialog dialog = (BasisDialog)Call("createBasisDialog", (AutomatenType)cfg.m_AutomatenTypenHG[0]);
			data.LoadTypeFile(dialog.typ, cfg.m_iLangIdx);
			if (prepare != null) prepare();
			dialog.MdiParent = frame;
			dialog.init(data, cfg, null);
			dialog.Show();
			Call("updateProtokoll");
			return dialog;
		}

		// FileNew after its checks, the variant chosen in AutomatenAuswahl.
		BasisDialog New(string variante)
		{
			msg.Answer = f =>
			{
				AutomatenAuswahl a = f as AutomatenAuswahl;
				if (a == null) return false;
				a.Variante.SelectedIndex = a.Variante.Items.IndexOf(variante);
				a.DialogResult = DialogResult.OK;
				return true;
			};
			AutomatenAuswahl auswahl = new AutomatenAuswahl(true);
			Assert.Equal(DialogResult.OK, auswahl.ShowDialog(cfg, true));
			BasisDialog dialog = Show(new CIData { m_fileType = CIData.FileType.Config, mach_EVA = "5.0", m_Identifier = auswahl.Identifier.Text }, () =>
			{
				Data.CompileData();
				int v = Data.getVariante(auswahl.Variante.Text);
				Data.SetDefaults(false, v);
				Data.SetHeaders(v);
			});
			dialog.performDG1Layout();
			dialog.OnDataNew();
			return dialog;
		}

		// A page of Cis500 (a WithEvents field) selected.
		static void Page(BasisDialog dialog, string name)
		{
			TabPage page = Field<TabPage>(dialog, "_" + name);
			((TabControl)page.Parent).SelectedTab = page;
			Until(() => page.Visible);
		}

		[Fact]
		public void Receive_IntoANewAndIntoTheOpenCis500ShowsTheMachinesDataWithoutErrors()
		{
			// FileReceive(false) with no window open: Cis500 shows before the data arrives.
			BasisDialog dialog = Show(new CIData { m_fileType = CIData.FileType.Config, m_Identifier = "HG2540", mach_EVA = "5.0" });
			for (int i = 0; i < 2; i++)
			{
				CTransfer t = dialog.transfer;
				t.m_strSection = "Protocoll1";
				t.m_strIniFile = cfg.m_BasePath + "\\Zenmeto.ini";
				t.m_strDataPath = cfg.m_BasePath + "\\daten";
				t.receive(Data, cfg);
				Until(() => !t.m_bTransmitting);
				Type md = dialog.GetType().Assembly.GetType("ModulLantario.mod_Declare");
				FieldInfo machTyp = md.GetField("MachTyp");
				Assert.Equal(Enum.Parse(machTyp.FieldType, "MT_CIS"), machTyp.GetValue(null));
				Assert.True((bool)md.GetField("b_newKurzbezeichner").GetValue(null));
				Assert.Equal("8401", Data["Variante"].m_strValue);
				Assert.Empty(msg.Texts);
				// The second time FileReceive finds the window open and clears it first.
				dialog.OnClearData();
				dialog.performDG1Layout();
				dialog.clearData();
				dialog.updateTreeView();
				dialog.showData(Data);
			}
		}

		[Fact]
		public void New_SielCupVariantGetsItsMachineTypeAndItsSelectionPage()
		{
			BasisDialog dialog = New("2");
			Page(dialog, "Wahlzuordnung");
			Assert.Equal(new[] { "2", "SiCu" }, new[] { Data["Variante"].m_strValue, Data["Automatentyp"].m_strValue });
			Assert.True(Field<Control>(dialog, "_ZuordnungHG1").Visible);
			Assert.Empty(msg.Texts);
		}

		[Fact]
		public void New_MachinePageReadsTheDefaultsOfANewDataSet()
		{
			BasisDialog dialog = New("7401");
			Page(dialog, "Installation");
			Page(dialog, "AutomatenspezifischAutomat");
			Control page = Field<Control>(dialog, "_AutomatenspezifischCis5001");
			Assert.Equal("7401", Field<ComboBox>(page, "_cboVariante").Text);
			Assert.Equal(1, Field<NumericUpDown>(page, "_dupHeizung1").Value);
			Assert.Empty(msg.Texts);
		}

		// Only the shown page sizes the window; hidden pages get Layout too when it is resized.
		[Fact]
		public void New_TheShownPageSetsTheWindowSize()
		{
			BasisDialog dialog = New("7401");
			Page(dialog, "Dosierung");
			Assert.Equal(new System.Drawing.Size(960, 670), dialog.Size);
		}

		// Looking at the machine page changes nothing; a cup unit stores its number (0 none, 1 old, 2 new).
		[Fact]
		public void New_MachinePageChangesNothingAndTheCupUnitStoresItsNumber()
		{
			BasisDialog dialog = New("7401");
			Page(dialog, "Installation");
			Page(dialog, "AutomatenspezifischAutomat");
			Assert.False(Data.isChanged());
			Field<RadioButton>(Field<Control>(dialog, "_AutomatenspezifischCis5001"), "_optNeuesBecherwerk").Checked = true;
			Assert.Equal("2", Data["MitBecherwerk"].m_strChangedValue);
		}

		// A receive of another variant into the open window rebuilds the selection page from its short names and texts.
		[Fact]
		public void Receive_OfAnotherVariantIntoTheOpenWindowShowsItsProducts()
		{
			string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(dir);
			File.WriteAllText(Path.Combine(dir, "machine.dts"), "DXS*HG2540*CF*5*0\r\nID1*5522*CIS*HG2540/CISA0A12\r\nVariante*8401\r\nWahlBez_1*Kakao Spezial\r\n");
			try
			{
				BasisDialog dialog = New("7401");
				Page(dialog, "Wahlzuordnung");
				// FileReceive after its checks, the window open.
				dialog.OnClearData();
				dialog.performDG1Layout();
				dialog.clearData();
				dialog.updateTreeView();
				dialog.showData(Data);
				CTransfer t = dialog.transfer;
				t.m_strSection = "Protocoll1";
				t.m_strIniFile = cfg.m_BasePath + "\\Zenmeto.ini";
				t.m_strDataPath = dir;
				t.receive(Data, cfg);
				Until(() => !t.m_bTransmitting);
				Page(dialog, "Wahlzuordnung");
				Control page = Field<Control>(dialog, "_ZuordnungCis500_14Wahlen1");
				Assert.Contains("CAF2", Field<Control>(page, "_fraProdukte").Controls.Cast<Control>().Select(c => c.Text));
				Assert.Equal("Kakao Spezial", Field<TextBox>(page, "_txtWahl1").Text);
				Assert.Empty(msg.Texts);
			}
			finally { Directory.Delete(dir, true); }
		}
	}
}
