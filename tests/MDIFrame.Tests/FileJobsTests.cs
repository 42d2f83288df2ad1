/*
 * Replays Form1's file jobs (new, open, save, save as, save changes, close, defaults and monitor)
 * on a live frame, through reflection on its private fields and methods, and checks the dialog,
 * data object and files that result. The constructor keeps the text of Settings.ini, makes a fresh
 * temp folder and sets DataPath to the base path; Dispose puts all three back. Copy puts sample
 * .dts files into the temp folder, and FileName and Box build predicates that answer the modal
 * forms a job shows through msg.Answer. Open repeats every step FileOpen takes after its check,
 * and most tests start from it.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	/// <summary>
	/// The frame's file jobs behind the licence checks: what FileNew, FileOpen, FileSave(As/Changes),
	/// FileClose, setDefaults and FileMonitor do after their checks, with Form1's fields and methods,
	/// config's type list and the dialogs that createBasisDialog loads.
	/// </summary>
	public partial class FileJobsTests : IDisposable
	{
		/// <summary>
		/// Binding flags used for every reflective lookup here, so public and private instance
		/// members are found alike; static members never match.
		/// </summary>
		const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;
		/// <summary>
		/// Settings.ini beside the test binaries; its text is read in the constructor and written
		/// back in Dispose.
		/// </summary>
		readonly string ini = Bin("Settings.ini");
		/// <summary>
		/// A folder with a random name under the temp path; xUnit builds one class instance per
		/// test, so every test gets its own folder, and Dispose deletes it with its contents.
		/// </summary>
		readonly string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		/// <summary>
		/// Null when Settings.ini did not exist, which tells Dispose to delete the file instead of
		/// rewriting it.
		/// </summary>
		readonly string settings;
		readonly Messages msg = new Messages();
		readonly Form1 frame;
		readonly config cfg;

		public FileJobsTests()
		{
			// Read before the frame is built, so the kept text is the state from before this test.
			settings = File.Exists(ini) ? File.ReadAllText(ini) : null;
			Directory.CreateDirectory(dir);
			frame = new Form1();
			// Shown, because the tests make dialogs its MDI children and read ActiveMdiChild.
			frame.Show();
			cfg = frame.m_config;
			// DataPath starts at the base path, so the first file dialog of a test opens in a
			// known folder.
			cfg.saveSetting("DataPath", cfg.m_BasePath);
		}

		public void Dispose()
		{
			// The frame is disposed before msg and before the files are restored.
			frame.Dispose();
			msg.Dispose();
			if (settings == null) File.Delete(ini); else File.WriteAllText(ini, settings);
			Directory.Delete(dir, true);
		}

		/// <summary>
		/// Resolves a name against the output folder, where the sample .dts files and Settings.ini
		/// sit.
		/// </summary>
		static string Bin(string name) { return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name); }
		/// <summary>
		/// Walks up from the runtime type to the first class that declares the field, because
		/// GetField with these flags does not return private fields declared in a base class; a
		/// name declared nowhere runs t up to null and throws.
		/// </summary>
		static T Field<T>(object o, string name)
		{
			Type t = o.GetType();
			while (t.GetField(name, Any) == null)
				t = t.BaseType;
			return (T)t.GetField(name, Any).GetValue(o);
		}
		/// <summary>
		/// Invokes a Form1 method by name, private ones included; an exception thrown inside
		/// arrives wrapped in TargetInvocationException, and two overloads of one name make
		/// GetMethod throw AmbiguousMatchException.
		/// </summary>
		object Call(string name, params object[] args) { return typeof(Form1).GetMethod(name, Any).Invoke(frame, args); }
		/// <summary>
		/// Null when no child is open; a child that is not a BasisDialog throws
		/// InvalidCastException.
		/// </summary>
		BasisDialog Active { get { return (BasisDialog)frame.ActiveMdiChild; } }
		/// <summary>
		/// The frame's private data object; each replayed job stores a new CIData here before
		/// createBasisDialog, and Show passes the same object to init.
		/// </summary>
		CIData Data
		{
			get { return Field<CIData>(frame, "m_dataObj"); }
			set { typeof(Form1).GetField("m_dataObj", Any).SetValue(frame, value); }
		}

		/// <summary>
		/// Writes name into the temp folder, with text when it is given and otherwise a copy of the
		/// same-named output file, and returns the new path; Copy("raw.dts", text) makes
		/// dir/raw.dts holding just text.
		/// </summary>
		string Copy(string name, string text = null)
		{
			string path = Path.Combine(dir, name);
			File.WriteAllText(path, text ?? File.ReadAllText(Bin(name)));
			return path;
		}

		// Mono's file dialog: the name typed in and Open/Save pressed.
		static Predicate<Form> FileName(string path)
		{
			return f =>
			{
				// A form counts as a file dialog only when it has a private owner field holding a
				// FileDialog; for any other form the predicate returns false, so a caller's next
				// predicate can take it.
				FieldInfo owner = f.GetType().GetField("owner", Any);
				FileDialog d = owner == null ? null : owner.GetValue(f) as FileDialog;
				if (d == null) return false;
				((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", Any).GetValue(d)).Text = path;
				// Later, so that a box the dialog may show meanwhile is answered too.
				f.BeginInvoke((MethodInvoker)((Button)typeof(FileDialog).GetField("openSaveButton", Any).GetValue(d)).PerformClick);
				// True reports the form as answered.
				return true;
			};
		}

		static Predicate<Form> Box(DialogResult answer)
		{
			// Matches message boxes only, by the name of their form type; the assignment inside
			// the comparison always yields answer, so the expression is true for exactly the forms
			// named MessageBoxForm, after their result is set.
			return f => f.GetType().Name == "MessageBoxForm" && (f.DialogResult = answer) == answer;
		}

		// showDialog after its check.
		void Show(BasisDialog dialog, string file)
		{
			dialog.MdiParent = frame;
			// Data is read through the field again here, so the dialog gets whatever object the
			// test last stored there.
			dialog.init(Data, cfg, file);
			dialog.Show();
			// Runs last, after the dialog is shown.
			Call("updateProtokoll");
		}

		// FileOpen after its dongle check; null where searchTyp finds no type (UnbekannterTyp).
		BasisDialog Open(string path, Predicate<Form> ask = null)
		{
			// The file dialog is tried first and the test's own predicate second, for a later form
			// such as FileTypes; either one returning true answers the form.
			msg.Answer = f => FileName(path)(f) || (ask != null && ask(f));
			OpenFileDialog open = Field<OpenFileDialog>(frame, "openFileDialog1");
			open.Filter = "Daten files (*.dts)|*.dts|All files (*.*)|*.*";
			// The predicate types path into this dialog and presses Open.
			open.InitialDirectory = cfg.getSetting("DataPath");
			// Asserting OK keeps a cancelled dialog from running on with a stale FileName.
			Assert.Equal(DialogResult.OK, open.ShowDialog());
			// The folder of the chosen file becomes the next DataPath; for a copy in dir that is
			// dir, which Open_FindsTheTypeByItsIdentifierAndShowsItsDialog checks.
			cfg.saveSetting("DataPath", new FileInfo(open.FileName).DirectoryName);
			// A new CIData replaces the frame's old one before loading and is stamped with the
			// version from the frame's Info dialog.
			Data = new CIData();
			Data.version = Field<Info>(frame, "infoDialog").VERSION;
			Assert.True(Data.loadDataFile(open.FileName));
			// EVA, identifier and the two searches are done on the loaded data before searchTyp,
			// which is called with no argument.
			Data.mach_EVA = Data.getEVA();
			Data.m_Identifier = Data.getIdentifier();
			Data.searchfor_emptyWZ();
			Data.searchfor_SCPL_FSSUELM_AUSTERD();
			AutomatenType typ = (AutomatenType)Call("searchTyp");
			// No type was found: nothing is created or shown and null is returned, which
			// Open_SettingsOfAnUnconfiguredTypeFindNoType checks.
			if (typ == null)
				return null;
			// Raw data is routed to the generic BasisDialog from BasisModul under the name
			// RawData, whatever type searchTyp returned.
			if (Data.m_fileType == CIData.FileType.RawData)
			{
				typ.Name = "RawData";
				typ.bGeneric = true;
				typ.ClassDialog = "BasisModul.BasisDialog";
				typ.AssemblyDialog = "BasisModul";
			}
			// The dialog is made first because the type file to load is taken from dialog.typ;
			// CompileData then runs over the loaded data and type.
			BasisDialog dialog = (BasisDialog)Call("createBasisDialog", typ);
			Assert.True(Data.LoadTypeFile(dialog.typ, cfg.m_iLangIdx));
			Data.CompileData();
			// checkEVA61Flag runs only for these two type names; | evaluates both comparisons.
			if (typ.Name == "FS/SUE-LM" | typ.Name == "FS/SUE/Robimat/Robimat XL") Data.checkEVA61Flag();
			// Settings files get the defaults and headers of the variant found in the data,
			// statistics get headers for variant 0, and raw data gets neither.
			if (Data.m_fileType == CIData.FileType.Config)
			{
				int v = Data.getVariante(null);
				Data.SetDefaults(false, v);
				Data.SetHeaders(v);
			}
			else if (Data.m_fileType == CIData.FileType.Statistic)
				Data.SetHeaders(0);
			// The dialog's title then reads the type name, " - " and the path, for example "HG2540
			// - " followed by dir's copy.
			Show(dialog, open.FileName);
			Active.performDG1Layout();
			Active.OnDataOpened();
			// The flags are cleared last, so a freshly opened set counts as saved and unmodified.
			Data.resetModifiedFlag();
			Data.resetNotSavedFlag();
			return Active;
		}

		[Fact]
		public void New_TheChosenTypeAndVariantGiveItsDialogWithTheVariantsDefaults()
		{
			// Answers the selection form by picking the second variant (index 1) and OK; every
			// other form is left to the defaults.
			msg.Answer = f =>
			{
				AutomatenAuswahl a = f as AutomatenAuswahl;
				if (a == null) return false;
				a.Variante.SelectedIndex = 1;
				a.DialogResult = DialogResult.OK;
				return true;
			};
			// FileNew after its checks: the type has variants, so the choice is asked.
			Data = new CIData();
			AutomatenAuswahl auswahl = new AutomatenAuswahl(true);
			Assert.Equal(DialogResult.OK, auswahl.ShowDialog(cfg, true));
			// Config must be the selected kind, so the new data becomes a settings file.
			Assert.True(auswahl.Config.Checked);
			Data.m_fileType = CIData.FileType.Config;
			// The chosen index is applied to the HG list or the KG list according to
			// cfg.m_AutomatenTyp, so it has to index the list the form showed.
			AutomatenType typ = (AutomatenType)(cfg.m_AutomatenTyp == "HG" ? cfg.m_AutomatenTypenHG : cfg.m_AutomatenTypenKG)[auswahl.AutomatenTyp.SelectedIndex];
			// A disabled EVA box falls back to "5.0".
			Data.mach_EVA = auswahl.cboEVAVersion.Enabled ? auswahl.cboEVAVersion.Text : "5.0";
			Data.m_Identifier = auswahl.Identifier.Text;
			// The chosen text is matched back against the type's variant list; a disabled box or
			// an unmatched text gives null, which getVariante then receives.
			string variante = auswahl.Variante.Enabled ? typ.VariantenList.Cast<Variante>().Select(v => v.text).FirstOrDefault(t => t == auswahl.Variante.Text) : null;
			BasisDialog dialog = (BasisDialog)Call("createBasisDialog", typ);
			Assert.True(Data.LoadTypeFile(dialog.typ, cfg.m_iLangIdx));
			Data.CompileData();
			// With index 1 chosen, SetDefaults and SetHeaders work from that variant's index; the
			// expected result is Zusatz 4 and Variante holding variant 1's text.
			int iVariante = Data.getVariante(variante);
			Data.SetDefaults(false, iVariante);
			Data.SetHeaders(iVariante);
			Show(dialog, null);
			Active.performDG1Layout();
			Active.OnDataNew();
			Data.resetModifiedFlag();
			Data.resetNotSavedFlag();
			Assert.Equal("ModulLantario.Cis500", Active.GetType().FullName);
			Assert.Same(Data, Active.getDataObj());
			// The Variante entry must hold the text of variant 1 of the very type that was chosen.
			Assert.Equal(new[] { "HG", "HG2540", "5.0", ((Variante)typ.VariantenList[1]).text, "4" },
				new[] { cfg.m_AutomatenTyp, Data.m_Identifier, Data.mach_EVA, Data["Variante"].m_strValue, Data["Zusatz"].m_strValue });
		}

		[Fact]
		public void New_KgListsOnlyKgTypesAndOffersTheirEvaVersions()
		{
			msg.Answer = f =>
			{
				AutomatenAuswahl a = f as AutomatenAuswahl;
				if (a == null) return false;
				// KG is chosen, then the last type in the list and its last EVA version.
				a.optKG.Checked = true;
				a.AutomatenTyp.SelectedIndex = a.AutomatenTyp.Items.Count - 1;
				a.cboEVAVersion.SelectedIndex = a.cboEVAVersion.Items.Count - 1;
				a.DialogResult = DialogResult.OK;
				return true;
			};
			AutomatenAuswahl auswahl = new AutomatenAuswahl(true);
			Assert.Equal(DialogResult.OK, auswahl.ShowDialog(cfg, true));
			Assert.Equal("KG", cfg.m_AutomatenTyp);
			// The type box lists exactly the KG type names, in config's order.
			Assert.Equal(cfg.m_AutomatenTypenKG.Cast<AutomatenType>().Select(t => t.Name), auswahl.AutomatenTyp.Items.Cast<string>());
			AutomatenType typ = (AutomatenType)cfg.m_AutomatenTypenKG[auswahl.AutomatenTyp.SelectedIndex];
			Assert.True(auswahl.cboEVAVersion.Enabled);
			// The identifier box shows the type's first identifier and the EVA box the type's last
			// listed version.
			Assert.Equal(new[] { ((Identifier)typ.IdentifierList[0]).text, typ.strEVAVersion.Last() }, new[] { auswahl.Identifier.Text, auswahl.cboEVAVersion.Text });
		}

		[Fact]
		public void Open_FindsTheTypeByItsIdentifierAndShowsItsDialog()
		{
			string path = Copy("HG2540.dts");
			BasisDialog dialog = Open(path);
			Assert.Equal("ModulLantario.Cis500", dialog.GetType().FullName);
			Assert.Equal("HG2540 - " + path, dialog.Text);
			Assert.Equal("Kaffee", Data["WahlBez_1"].m_strValue);
			Assert.Equal(dir, cfg.getSetting("DataPath"));
			// True because Open cleared the flags after loading.
			Assert.True(Data.isDataSaved());
		}

		[Fact]
		public void Open_FileOfUnknownKindIsAskedForAndAStatisticGetsItsDialog()
		{
			// The copy differs from the sample only in *VA* turned into *XX*; with that change
			// FileTypes is expected to be asked and statistics to be preselected.
			string path = Copy("Statistik.dts", File.ReadAllText(Bin("Statistik.dts")).Replace("*VA*", "*XX*"));
			bool asked = false;
			BasisDialog dialog = Open(path, f =>
			{
				if (!(f is FileTypes)) return false;
				asked = ((FileTypes)f).StatisticButton.Checked;	// preselected
				f.DialogResult = DialogResult.OK;
				return true;
			});
			Assert.True(asked);
			Assert.Equal(CIData.FileType.Statistic, Data.m_fileType);
			Assert.Equal("ModulLantario.Statistik", dialog.GetType().FullName);
			Assert.Equal("310", Data["Filterzaehler"].m_strValue);
		}

		[Fact]
		public void Open_RawDataGetsTheGenericDialogAndIsSavedAsItWas()
		{
			// Three raw lines ending in CRLF; after a plain save the file must come back
			// unchanged, and the tree shows one node per line, named by its first field.
			string text = "PA1*1*120\r\nPA1*2*150\r\nLA1*1*7\r\n", path = Copy("raw.dts", text);
			BasisDialog dialog = Open(path, f =>
			{
				if (!(f is FileTypes)) return false;
				// RawdataButton is private, so it is reached through Field.
				Field<RadioButton>(f, "RawdataButton").Checked = true;
				f.DialogResult = DialogResult.OK;
				return true;
			});
			Assert.Equal(typeof(BasisDialog), dialog.GetType());
			Assert.Equal("RawData - " + path, dialog.Text);
			Assert.Equal(new[] { "PA1", "PA1", "LA1" }, Field<TreeView>(dialog, "treeView1").Nodes.Cast<TreeNode>().Select(n => n.Text));
			// The same arguments the Save test uses for FileSave.
			dialog.saveData(false, false);
			Assert.Equal(text, File.ReadAllText(path));
		}

		[Fact]
		public void Open_SettingsOfAnUnconfiguredTypeFindNoType()
		{
			// XY99 is in no configured type list, so searchTyp finds nothing and no child window
			// is left.
			Assert.Null(Open(Copy("XY99.dts", "DXS*XY99*CF*5*0\r\nWahlBez_1*Tee\r\n")));
			Assert.Null(frame.ActiveMdiChild);
		}

		[Fact]
		public void RawDataView_TreeNestsByLevelAndGridEditsAreClamped()
		{
			BasisDialog dialog = Open(Copy("HG2540.dts"));
			// The raw-data page is selected before updateTreeView is called.
			dialog.tabControl1.SelectedTab = Field<TabPage>(dialog, "PgRohdaten");
			dialog.updateTreeView();
			TreeView tree = Field<TreeView>(dialog, "treeView1");
			// Preise is the first child under Wahlen, so the tree nests entries by level.
			Assert.Equal("Preise", tree.Nodes.Cast<TreeNode>().Single(n => n.Text == "Wahlen").Nodes[0].Text);
			// Selecting the first top node puts its entries into the grid as DataObj rows.
			tree.SelectedNode = tree.Nodes[0];
			IList rows = (IList)dialog.dataGrid1.DataSource;
			Assert.DoesNotContain(rows.Cast<DataObj>(), o => o.m_iType == (int)EDatenTypen.eTypeLongText);
			// Writing 9 into the value column of Nachkommastellen leaves 3 but still marks the
			// entry modified.
			dialog.dataGrid1[rows.IndexOf(Data["Nachkommastellen"]), 1] = "9";
			Assert.Equal("3", Data["Nachkommastellen"].m_strValue);
			Assert.True(Data["Nachkommastellen"].m_bModified);
		}

		// Under Mono the step from the tree into the grid enters the raw-data page again; File > Save
		// takes the cell that is typed in and not yet left.
		[Fact]
		public void RawDataView_AnEditOnASecondNodeIsSavedIntoItsEntry()
		{
			string path = Copy("HG2540.dts");
			ModulLantario.mod_Declare.ModusExpert = true;	// the grid of an HG is editable in expert mode only
			// ModusExpert is static, so finally resets it even when an assert fails, and other
			// tests run outside expert mode.
			try
			{
				BasisDialog dialog = Open(path);
				dialog.tabControl1.SelectedTab = Field<TabPage>(dialog, "PgRohdaten");
				TreeView tree = Field<TreeView>(dialog, "treeView1");
				// The tree gets focus first and the grid after it, as clicks would.
				tree.Focus();
				tree.SelectedNode = tree.Nodes.Cast<TreeNode>().Single(n => n.Text == "Wahlen").Nodes[0];	// Preise
				dialog.dataGrid1.Focus();
				// Column 1 of WahlBez_1's row in the grid's current list.
				dialog.dataGrid1.CurrentCell = new DataGridCell(((IList)dialog.dataGrid1.DataSource).IndexOf(Data["WahlBez_1"]), 1);
				// The column's own TextBox edits the cell; SelectAll makes the typed text replace
				// the old value.
				TextBox cell = ((DataGridTextBoxColumn)dialog.dataGrid1.TableStyles[0].GridColumnStyles[1]).TextBox;
				cell.SelectAll();
				foreach (char c in "Ristretto")	// typed: WM_CHAR
					typeof(Control).GetMethod("WndProc", Any).Invoke(cell, new object[] { Message.Create(cell.Handle, 0x0102, (System.IntPtr)c, System.IntPtr.Zero) });
				// FileSave after its checks.
				Active.performDG1Layout();
				Active.saveData(false, false);
				Assert.Contains("WahlBez_1*Ristretto\r\n", File.ReadAllText(path));
			}
			finally { ModulLantario.mod_Declare.ModusExpert = false; }
		}

		[Fact]
		public void Save_WritesToTheOpenedFile()
		{
			string path = Copy("HG2540.dts");
			Open(path);
			// Set through Wert; afterwards the opened file must hold the new line and the set must
			// count as saved.
			Data["WahlBez_1"].Wert = "Espresso";
			// FileSave after its checks.
			Active.performDG1Layout();
			Active.saveData(false, false);
			Assert.Contains("WahlBez_1*Espresso\r\n", File.ReadAllText(path));
			Assert.True(Data.isDataSaved());
		}

		[Fact]
		public void SaveAs_WritesTheWholeSetUnderTheChosenName()
		{
			string path = Copy("HG2540.dts"), other = Path.Combine(dir, "Kopie.dts");
			Open(path);
			// The next file dialog gets the new name; the opened file is not written.
			msg.Answer = FileName(other);
			// FileSaveAs after its checks.
			Active.performDG1Layout();
			Active.saveData(true, false);
			// The copy is read back through the same load, type and compile steps, and every entry
			// value must match the open set.
			CIData copy = new CIData();
			copy.loadDataFile(other);
			copy.LoadTypeFile(Active.typ, cfg.m_iLangIdx);
			copy.CompileData();
			Assert.Equal(Data.Components.Cast<DataObj>().Select(o => o.m_strValue), copy.Components.Cast<DataObj>().Select(o => o.m_strValue));
			// The opened file still equals the sample.
			Assert.Equal(File.ReadAllText(Bin("HG2540.dts")), File.ReadAllText(path));
		}

		[Fact]
		public void SaveChanges_TakesOverPendingEditsAndWritesOnlyTheModifiedEntries()
		{
			string other = Path.Combine(dir, "Aenderungen.dts");
			Open(Copy("HG2540.dts"));
			// A pending change: the new value sits in m_strChangedValue with m_bChangeValue set,
			// not yet in m_strValue.
			Data["WahlPreis1_2"].m_strChangedValue = "160";
			Data["WahlPreis1_2"].m_bChangeValue = true;
			// Answers the save dialog with the new name and a message box with Yes.
			msg.Answer = f => FileName(other)(f) || Box(DialogResult.Yes)(f);
			// FileSaveChanges after its checks.
			Active.performDG1Layout();
			Active.saveData(true, true);
			Data.resetModifiedFlag();
			Data.resetNotSavedFlag();
			// The file holds the header line and the one modified entry, with 160 taken over from
			// the pending change.
			Assert.Equal("DXS*HG2540*CF*5*0\r\nWahlPreis1_2*160\r\n", File.ReadAllText(other));
			Assert.False(Data["WahlPreis1_2"].m_bModified || Data.isChanged());
		}

		[Fact]
		public void Close_AsksToSaveCancelOrAFailedSaveKeepsTheWindowYesSaves()
		{
			string path = Copy("HG2540.dts");
			Open(path);
			Data["WahlBez_1"].Wert = "Espresso";
			// Cancel on the close question keeps the window.
			msg.Answer = Box(DialogResult.Cancel);
			Call("FileClose");
			Assert.Single(frame.MdiChildren);
			// A folder in the file's place: the save fails.
			File.Delete(path);
			Directory.CreateDirectory(path);
			// Yes with a failing save keeps the window too.
			msg.Answer = Box(DialogResult.Yes);
			Call("FileClose");
			Assert.Single(frame.MdiChildren);
			Directory.Delete(path);
			// msg.Answer still gives Yes, so this third close saves to the freed path and closes
			// the window.
			Call("FileClose");
			Assert.Empty(frame.MdiChildren);
			Assert.Contains("WahlBez_1*Espresso\r\n", File.ReadAllText(path));
		}

		[Fact]
		public void Defaults_EveryEntryTakesTheVariantsDefaultAndTheVariantStays()
		{
			Open(Copy("HG2540.dts"));
			// setDefaults after its check.
			Assert.Equal(DialogResult.OK, MessageBox.Show(frame.m_rm.GetString("strMsgStandard"), frame.m_rm.GetString("strHeadStandard"), MessageBoxButtons.OKCancel));
			BasisDialog dialog = Active;
			dialog.performDG1Layout();
			CIData data = dialog.getDataObj();
			// Stays -1 when the data has no Variante entry.
			int iVariante = -1;
			if (data["Variante"] != null)
				iVariante = dialog.getTyp().getVariantenIdx(data["Variante"].m_strValue);
			// Variante is kept before SetDefaults(true, …) and put back after it, so only the
			// other entries take their defaults.
			string strVariante = Data["Variante"].m_strValue;
			Data.SetDefaults(true, iVariante);
			Data["Variante"].m_strValue = strVariante;
			Data.SetHeaders(iVariante);
			dialog.updateTreeView();
			dialog.showData(Data);
			dialog.OnDefault();
			Assert.Equal(new[] { strVariante, "4", "Wahl 1" }, new[] { Data["Variante"].m_strValue, Data["Zusatz"].m_strValue, Data["WahlBez_1"].m_strValue });
			// Setting the defaults leaves the data unsaved.
			Assert.False(Data.isDataSaved());
		}

		[Fact]
		public void Monitor_OpensOneGenericWindowWithTheChosenDriver()
		{
			// FileMonitor after its checks, twice: an active generic window is kept.
			for (int i = 0; i < 2; i++)
			{
				// On the second pass the active child is the generic window from the first pass,
				// so nothing new is made and one child remains.
				BasisDialog dialogAct = Active;
				if (dialogAct != null && dialogAct.typ.bGeneric)
					continue;
				AutomatenType typ = new AutomatenType { Name = "RawData", bGeneric = true, ClassDialog = "BasisModul.BasisDialog", AssemblyDialog = "BasisModul" };
				Data = new CIData { m_fileType = CIData.FileType.RawData };
				BasisDialog dialog = (BasisDialog)Call("createBasisDialog", typ);
				Assert.True(Data.LoadTypeFile(dialog.typ, cfg.m_iLangIdx));
				Show(dialog, null);
			}
			Assert.Single(frame.MdiChildren);
			Assert.Equal(typeof(BasisDialog), Active.GetType());
			Assert.Equal("RawData - ", Active.Text);
			Assert.Equal("IntfStandIn.CIntfStandIn", Field<object>(Active.transfer, "intfDll").GetType().FullName);
		}

		// A receive whose answer the window can't use closes it (CTransfer); the frame is free again.
		[Fact]
		public void Receive_WindowClosedByTheTransferFreesTheFrame()
		{
			BasisDialog dialog = Open(Copy("HG2540.dts"));
			// Marks the dialog as transmitting and refreshes the menus, which disables receive.
			dialog.transfer.m_bTransmitting = true;
			frame.updateMenuState();
			Assert.False(Field<ToolBarButton>(frame, "receiveButton").Enabled);
			// Closing the dialog enables receive again; with no child left, save stays off.
			dialog.Close();
			Assert.True(Field<ToolBarButton>(frame, "receiveButton").Enabled);
			Assert.False(Field<ToolBarButton>(frame, "saveButton").Enabled);
		}
	}
}
