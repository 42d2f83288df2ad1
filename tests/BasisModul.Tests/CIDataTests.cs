/*
 * Runs CIData through the frame's jobs against the config's machine types and the data files in
 * its base path: opening configuration and statistic files, starting a new configuration, saving,
 * building change strings, defaults, pending edits and raw data. The helper open repeats the steps
 * the frame takes when it opens a file, and each test then checks entries by id through the CIData
 * indexer. xUnit makes a new instance for every test, so the constructor builds a fresh config and
 * sets up Fehler each time.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using BasisModul;
using FehlerMeldung;
using Xunit;

namespace BasisModul.Tests
{
	// The jobs of the frame as they run after its licence checks, through config's type list and CIData.
	public class CIDataTests
	{
		readonly config cfg;

		public CIDataTests()
		{
			cfg = new config();
			Fehler.ParameterInit(true, false, cfg.m_BasePath);
		}

		/// <summary>
		/// Data files such as HG2540.dts and Statistik.dts must lie in the config's base path.
		/// </summary>
		string file(string name) { return Path.Combine(cfg.m_BasePath, name); }

		// FileOpen: load, identify the type by its identifier, type file, compile, variant, defaults.
		CIData open(string dts)
		{
			CIData d = new CIData();
			Assert.True(d.loadDataFile(file(dts)));
			// EVA, identifier and the two searchfor scans run on the raw data before a type is
			// chosen, because the type lookup below uses searchTypeString.
			d.mach_EVA = d.getEVA();
			d.m_Identifier = d.getIdentifier();
			d.searchfor_emptyWZ();
			d.searchfor_SCPL_FSSUELM_AUSTERD();
			// A statistic file always uses the single statistic type; any other file takes the
			// first machine type that has an identifier whose text equals searchTypeString, and
			// First throws when no type has one.
			AutomatenType typ = d.m_fileType == CIData.FileType.Statistic ? cfg.m_StatisticTyp
				: cfg.m_AutomatenTypen.Cast<AutomatenType>().First(t => t.IdentifierList.Cast<Identifier>().Any(i => i.text == d.searchTypeString()));
			Assert.True(d.LoadTypeFile(typ, cfg.m_iLangIdx));
			d.CompileData();
			// Only configuration files get variant defaults and headers; SetDefaults(false, v)
			// fills in only entries the file did not supply, as the empty-record test shows.
			if (d.m_fileType == CIData.FileType.Config)
			{
				int v = d.getVariante(null);
				d.SetDefaults(false, v);
				d.SetHeaders(v);
			}
			// Clearing both flags makes a freshly opened file count as unmodified and saved, which
			// Open checks with isDataSaved.
			d.resetModifiedFlag();
			d.resetNotSavedFlag();
			return d;
		}

		[Fact]
		public void New_GivesTheVariantsDefaultsForEveryId()
		{
			AutomatenType typ = (AutomatenType)cfg.m_AutomatenTypenHG[0];
			// A new file has no data, so file type, EVA and identifier are set by hand before the
			// type file is loaded.
			CIData d = new CIData { m_fileType = CIData.FileType.Config, mach_EVA = "6.1", m_Identifier = "HG2540" };
			Assert.True(d.LoadTypeFile(typ, cfg.m_iLangIdx));
			d.CompileData();
			// The variant text "8401" maps to variant 2, whose Zusatz default is "4", matching
			// getDefault("8401", "Zusatz") in the defaults test.
			int v = d.getVariante("8401");
			d.SetDefaults(false, v);
			d.SetHeaders(v);
			Assert.Equal(2, v);
			Assert.Equal("4", d["Zusatz"].m_strValue);
			Assert.Equal("6", d["DTSVersion"].m_strValue);
			Assert.Equal("1", d["DTSRevision"].m_strValue);
			foreach (string id in new[] { "WahlPreis_PL2_61", "SperrenWahl_64", "Produkttext_109", "Control Flag 31", "ZuwahlerlaubnisLow_70", "Motornummer_16_18", "KaltVentil_75" })
				Assert.NotNull(d.GetData(id));
			Assert.All(d.Components.Cast<DataObj>(), o => Assert.NotNull(o.m_strValue));
		}

		[Fact]
		public void Open_FindsTheTypeAndTakesTheFilesValues()
		{
			CIData d = open("HG2540.dts");
			Assert.Equal(CIData.FileType.Config, d.m_fileType);
			Assert.Equal("HG2540", d.m_Identifier);
			Assert.Equal("5.0", d.mach_EVA);
			// WahlBez_3 is missing from the file: it still gets the default "Wahl 3" but stays
			// m_bAvailable false.
			Assert.Equal("8401", d["Variante"].m_strValue);
			Assert.Equal("Kaffee", d["WahlBez_1"].m_strValue);
			Assert.True(d["WahlBez_1"].m_bAvailable);
			Assert.Equal("4711", d["Automatennummer"].m_strValue);
			Assert.Equal("Wahl 3", d["WahlBez_3"].m_strValue);
			Assert.False(d["WahlBez_3"].m_bAvailable);
			Assert.True(d.isDataSaved());
		}

		[Fact]
		public void OpenStatistic_ReadsItsJournal()
		{
			CIData d = open("Statistik.dts");
			Assert.Equal(CIData.FileType.Statistic, d.m_fileType);
			Assert.Equal("812", d["Gesamtverkaufe_1"].m_strValue);
			Assert.Equal(3, d.JournalCount);
			Journal j = d.getJournal(1);
			Assert.Equal("PVD", j.code);
			Assert.Equal("128", j.arg2);
			Assert.Equal(new DateTime(2024, 3, 14, 9, 10, 4), j.datum);
			Assert.Null(d.getJournal(2).arg0);
		}

		[Fact]
		public void Save_RoundTripKeepsEveryValue()
		{
			CIData d = open("Statistik.dts");
			// Setting Wert marks the data as unsaved; SaveDataFile clears that again.
			d["Filterzaehler"].Wert = "0";
			Assert.False(d.isDataSaved());
			string path = Path.GetTempFileName();
			d.SaveDataFile(path, false);
			Assert.True(d.isDataSaved());
			CIData e = new CIData();
			e.loadDataFile(path);
			e.LoadTypeFile(cfg.m_StatisticTyp, 0);
			e.CompileData();
			File.Delete(path);
			Assert.Equal(CIData.FileType.Statistic, e.m_fileType);
			// The reloaded components are compared in order, so saving and compiling must keep the
			// entry order.
			Assert.Equal(d.Components.Cast<DataObj>().Select(o => o.m_strValue), e.Components.Cast<DataObj>().Select(o => o.m_strValue));
			Assert.Equal(d.JournalCount, e.JournalCount);
		}

		[Fact]
		public void SaveChanges_WritesOnlyModifiedEntries()
		{
			CIData d = open("HG2540.dts");
			StringBuilder sb = new StringBuilder();
			// With nothing modified, a change-only build appends nothing at all.
			d.BuildString(sb, true, true);
			Assert.Equal(0, sb.Length);
			d["WahlPreis1_2"].Wert = "160";
			d["Automatentyp"].m_bModified = true;
			d.BuildString(sb, true, true);
			// Once anything has changed, the DXS header (identifier HG2540, EVA 5.0 written as
			// 5*0) leads, then ID1 for the flagged Automatentyp with its first field left empty,
			// then the changed price.
			Assert.Equal("DXS*HG2540*CF*5*0\r\nID1**CIS\r\nWahlPreis1_2*160\r\n", sb.ToString());
		}

		[Fact]
		public void Defaults_AllEntriesTakeTheChosenVariantsValue()
		{
			CIData d = open("HG2540.dts");
			// With true, every entry takes variant 1's default, even values read from the file
			// such as WahlBez_1 "Kaffee", and each is marked modified.
			d.SetDefaults(true, 1);
			Assert.Equal("0", d["Zusatz"].m_strValue);
			Assert.Equal("Wahl 1", d["WahlBez_1"].m_strValue);
			Assert.True(d["WahlBez_1"].m_bModified);
			Assert.False(d.isDataSaved());
			Assert.Equal("4", d.getDefault("8401", "Zusatz"));
			Assert.Equal("0", d.getDefault("2", "Zusatz"));	// "2" is a variant text (SiCu), not the 2nd variant
			Assert.Equal("15", d.getDefault("7401", "Kaltwasserschacht"));
		}

		[Fact]
		public void ChangeTracking_PendingEditsBecomeValuesOnlyWhenTakenOver()
		{
			CIData d = open("HG2540.dts");
			Assert.False(d.isChanged());
			d["WahlBez_2"].m_strChangedValue = "Latte";
			d["WahlBez_2"].m_bChangeValue = true;
			Assert.True(d.isChanged());
			Assert.Equal("Cappuccino", d["WahlBez_2"].m_strValue);
			// SetChanges moves the pending m_strChangedValue into m_strValue and marks it
			// modified; resetChanges then clears the pending flags, so it must come second.
			d.SetChanges();
			d.resetChanges();
			Assert.False(d.isChanged());
			Assert.Equal("Latte", d["WahlBez_2"].m_strValue);
			Assert.True(d["WahlBez_2"].m_bModified);
			Assert.False(d.isDataSaved());
		}

		[Fact]
		public void EmptyRecordsAreDeletedSoTheDefaultApplies()
		{
			CIData d = new CIData();
			d.loadDataMemory("DXS*HG2540*CF*5*0\r\nWahl_1*\r\nWahl_2*0304\r\n");
			// Wahl_1 has an empty field; searchfor_emptyWZ runs before compiling so that Wahl_1
			// counts as absent and takes its default "01", while Wahl_2 keeps "0304".
			d.searchfor_emptyWZ();
			d.LoadTypeFile((AutomatenType)cfg.m_AutomatenTypen[0], 0);
			d.CompileData();
			Assert.False(d["Wahl_1"].m_bAvailable);
			d.SetDefaults(false, 1);
			Assert.Equal("01", d["Wahl_1"].m_strValue);
			Assert.Equal("0304", d["Wahl_2"].m_strValue);
		}

		[Fact]
		public void SeparatedIdentifiersAreWrittenPlain()
		{
			CIData d = new CIData();
			d.loadDataMemory("DXS*FS/SUE-LM*CF*6*1\r\n");
			d.searchfor_SCPL_FSSUELM_AUSTERD();
			Assert.Equal("FSSUELM", d.searchTypeString());
			// The header fields 6 and 1 give EVA "6.1"; the type string drops the slash and hyphen
			// of FS/SUE-LM, while getIdentifier keeps the space in "HG 2540".
			Assert.Equal("6.1", d.getEVA());
			d.loadDataMemory("DXS*HG 2540*CF*6*1\r\n");
			d.searchfor_SCPL_FSSUELM_AUSTERD();
			Assert.Equal("HG 2540", d.getIdentifier());
		}

		[Fact]
		public void RawData_UnknownRecordsBecomeTreeNodesWithEditableFields()
		{
			AutomatenType raw = new AutomatenType { Name = "RawData", bGeneric = true };
			CIData d = new CIData { m_fileType = CIData.FileType.RawData };
			Assert.True(d.LoadTypeFile(raw, 0));
			d.loadDataMemory("PA1*1*120\r\nPA1*2*150\r\n");
			d.CompileData();
			// Two PA1 records give six objects; d[3] is a long-text node named PA1, and d[5] holds
			// the second record's "150", so changing it appears in the rebuilt string.
			Assert.Equal(6, d.Count);
			Assert.Equal((int)EDatenTypen.eTypeLongText, d[3].m_iType);
			Assert.Equal("PA1", d[3].m_strName);
			d[5].Wert = "175";
			StringBuilder sb = new StringBuilder();
			d.BuildString(sb, false, true);
			Assert.EndsWith("PA1*1*120\r\nPA1*2*175\r\n", sb.ToString());
		}

		[Fact]
		public void UnidentifiedFileIsRawDataAndNoTypeIsFound()
		{
			string path = Path.GetTempFileName();
			File.WriteAllText(path, "PA1*1*120\r\n");
			CIData d = new CIData();
			d.loadDataFile(path);
			File.Delete(path);
			// A file without a DXS header is raw data with no identifier, and EVA falls back to
			// "5.0".
			Assert.Equal(CIData.FileType.RawData, d.m_fileType);
			Assert.Null(d.getIdentifier());
			Assert.Equal("5.0", d.getEVA());
		}

		[Fact]
		public void Eva61_FlagFollowsTheVersionAndRebuildKeepsValues()
		{
			CIData d = open("HG2540.dts");
			d.mach_EVA = "6.1";
			// With mach_EVA at 6.1, checkEVA61Flag sets Control Flag 20 to "1"; RebuildObjList
			// keeps both that flag and the edited price.
			d.checkEVA61Flag();
			Assert.Equal("1", d["Control Flag 20"].m_strValue);
			d["WahlPreis_PL1_1"].m_strValue = "99";
			d.RebuildObjList();
			Assert.Equal("99", d["WahlPreis_PL1_1"].m_strValue);
			Assert.Equal("1", d["Control Flag 20"].m_strValue);
		}

		[Fact]
		public void NoVariantInTheDataMeansNoneChosen()
		{
			CIData d = new CIData();
			d.LoadTypeFile((AutomatenType)cfg.m_AutomatenTypen[0], 0);
			d.CompileData();
			// With no data loaded, both null and an unknown variant text give variant 0.
			Assert.Equal(0, d.getVariante(null));
			Assert.Equal(0, d.getVariante("Eis"));
		}

		[Fact]
		public void FileTypeSpellingsAreTheSame()
		{
			Assert.Equal(CIData.FileType.Config, CIData.FileType.eConfig);
			Assert.Equal(CIData.FileType.Statistic, CIData.FileType.eStatistic);
			Assert.Equal(CIData.FileType.RawData, CIData.FileType.eRawData);
			Assert.Equal(CIData.FileType.Unkown, new CIData().m_fileType);
		}
	}
}
