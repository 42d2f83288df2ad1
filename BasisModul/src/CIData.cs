using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace BasisModul
{
	/// <summary>
	/// The data set of one machine: the entries of its type's descriptor file (one DataObj each)
	/// with the values of a .dts file or of what the machine sent.
	///
	/// .dts text (files and transfers alike), EVA-DTS-like, one record a line, fields split by '*':
	///   DXS*identifier*kind*DTS version*DTS revision   header; kind CF = settings, VA = statistics
	///   EA1*code*yyyyMMdd*HHmmss*sequence*arg0*arg1*arg2*status   one journal entry (statistics)
	///   code*field1*field2...   entries with VIDTS code "code" take the field at their star count
	///   id*value                entries without VIDTS code
	/// Records that no entry of the descriptor takes are kept as raw data: a tree node (LongText)
	/// named by the code, followed by one entry per field.
	///
	/// Descriptor (typ.DescriptorFile, UTF-8, ';'-separated, columns named by its header line; a
	/// missing column or an empty cell takes the default in brackets): Id; Name_de, Name_en... (the
	/// column langIdx of the name columns, empty: the first, then the Id); Typ (EDatenTypen code, 2;
	/// 6 = plain value, no list); Default (per variant: values split by '|', one value for all;
	/// ""); Format ({0}); Min (0); Max (int.MaxValue); Offset; Sublen; Datalen; VIDTS; Stars (1);
	/// Param; ReadOnly (1/0); Display. LongText and ListLongText entries are headings: their
	/// default is the tree level and they are not written.
	/// </summary>
	public class CIData
	{
		public enum FileType { Unkown, Config, Statistic, RawData, eConfig = Config, eStatistic = Statistic, eRawData = RawData }

		public FileType m_fileType;
		public AutomatenType m_typ;
		public string mach_EVA;
		public string m_Identifier;
		public string version;
		public bool m_newList;
		public int m_Offset;
		public bool Kaltwasser;

		const int TYPE_VALUE = 6;
		ArrayList m_list = new ArrayList();							// DataObj, in descriptor order
		List<DataObj> m_descr = new List<DataObj>();				// entries of the descriptor
		List<string[]> m_records = new List<string[]>();			// records of the loaded text
		List<Journal> m_journal = new List<Journal>();
		Dictionary<DataObj, string> m_saved = new Dictionary<DataObj, string>();
		static readonly System.Reflection.MethodInfo clone = typeof(object).GetMethod("MemberwiseClone", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);

		public CIData()
		{
		}

		#region Access
		public DataObj this[string id]
		{
			get
			{
				foreach (DataObj obj in m_list)
					if (obj.m_strId == id)
						return obj;
				return null;
			}
		}

		public DataObj this[int index]
		{
			get { return (DataObj)m_list[index]; }
		}

		public DataObj GetData(string id)
		{
			return this[id];
		}

		public DataObj DataObjekt(string id)
		{
			return this[id];
		}

		public IEnumerable Components
		{
			get { return m_list; }
		}

		public int Count
		{
			get { return m_list.Count; }
		}

		public int JournalCount
		{
			get { return m_journal.Count; }
		}

		public Journal getJournal(int i)
		{
			return m_journal[i];
		}
		#endregion

		#region Descriptor
		/// <summary>
		/// Takes the type and reads its descriptor; a type without one (generic) has no entries.
		/// </summary>
		public bool LoadTypeFile(AutomatenType typ, int langIdx)
		{
			m_typ = typ;
			m_descr.Clear();
			if (typ.DescriptorFile == null)
				return true;
			string[] lines = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, typ.DescriptorFile));
			string[] head = lines[0].Split(';');
			List<int> names = new List<int>();
			for (int c = 0; c < head.Length; c++)
				if (head[c].StartsWith("Name"))
					names.Add(c);
			for (int l = 1; l < lines.Length; l++)
			{
				if (lines[l].Trim().Length == 0)
					continue;
				string[] f = lines[l].Split(';');
				Func<string, string> col = n =>
				{
					int c = Array.IndexOf(head, n);
					return c >= 0 && c < f.Length && f[c].Length > 0 ? f[c] : null;
				};
				DataObj obj = new DataObj();
				obj.m_strId = col("Id");
				obj.m_strName = col(head[names[langIdx < names.Count ? langIdx : 0]]) ?? col(head[names[0]]) ?? obj.m_strId;
				obj.m_iType = Convert.ToInt32(col("Typ") ?? "2");
				obj.m_strDefault = col("Default");
				obj.m_strFormat = col("Format") ?? "{0}";
				obj.m_iMinValue = Convert.ToInt32(col("Min") ?? "0");
				obj.m_iMaxValue = Convert.ToInt32(col("Max") ?? int.MaxValue.ToString());
				obj.m_iOffset = Convert.ToInt32(col("Offset") ?? "0");
				obj.m_iSublen = Convert.ToInt32(col("Sublen") ?? "0");
				obj.m_iDatalen = Convert.ToInt32(col("Datalen") ?? "0");
				obj.m_strVIDTSCode = col("VIDTS");
				obj.m_iVidtsStars = Convert.ToInt32(col("Stars") ?? "1");
				obj.m_iParameter = Convert.ToInt32(col("Param") ?? "0");
				obj.m_bReadOnly = col("ReadOnly") == "1";
				obj.m_strDisplay = col("Display");
				m_descr.Add(obj);
			}
			return true;
		}

		// Headings of the tree: their value is the level, they are not data.
		static bool isHeading(DataObj obj)
		{
			return obj.m_iType == (int)EDatenTypen.eTypeLongText || obj.m_iType == (int)EDatenTypen.eTypeListLongText;
		}

		/// <summary>
		/// The default of an entry for a variant (text or 1-based number); null if there is none.
		/// </summary>
		public string getDefault(string variante, string id)
		{
			foreach (DataObj obj in m_descr)
				if (obj.m_strId == id)
					return defaultOf(obj, m_typ.getVariantenIdx(m_typ.getVariantenText(variante)));
			return null;
		}

		static string defaultOf(DataObj obj, int variante)
		{
			if (obj.m_strDefault == null)
				return "";
			string[] v = obj.m_strDefault.Split('|');
			return v[variante >= 1 && variante <= v.Length ? variante - 1 : 0];
		}
		#endregion

		#region Text
		public bool loadDataFile(string path)
		{
			loadDataMemory(File.ReadAllText(path, Encoding.Default));
			if (m_fileType == FileType.Unkown)
			{
				string kind = header(1);
				m_fileType = kind == "CF" ? FileType.Config : kind == "VA" ? FileType.Statistic
					: header(0) == null ? FileType.RawData : FileType.Unkown;
			}
			return true;
		}

		public void loadDataMemory(string text)
		{
			m_records.Clear();
			m_journal.Clear();
			foreach (string raw in (text ?? "").Split('\n'))
			{
				string line = raw.Trim('\r', ' ');
				if (line.Length == 0)
					continue;
				string[] f = line.Split('*');
				if (f[0] == "EA1")
				{
					Journal j = new Journal();
					j.VIDTS = f[0];
					j.code = field(f, 1) ?? "";
					DateTime.TryParseExact(field(f, 2) + field(f, 3), "yyyyMMddHHmmss", null, System.Globalization.DateTimeStyles.None, out j.datum);
					int.TryParse(field(f, 4), out j.sequenzNo);
					j.arg0 = field(f, 5);
					j.arg1 = field(f, 6);
					j.arg2 = field(f, 7);
					j.status = field(f, 8) ?? "";
					m_journal.Add(j);
				}
				else
					m_records.Add(f);
			}
			m_newList = true;
		}

		static string field(string[] f, int i)
		{
			return i < f.Length && f[i].Length > 0 ? f[i] : null;
		}

		// Field i of the DXS header record (0 = identifier), null if absent.
		string header(int i)
		{
			foreach (string[] r in m_records)
				if (r[0] == "DXS")
					return field(r, i + 1);
			return null;
		}

		public void SaveDataFile(string path, bool modifiedOnly)
		{
			StringBuilder sb = new StringBuilder();
			BuildString(sb, modifiedOnly, false);
			File.WriteAllText(path, sb.ToString(), Encoding.Default);
			resetNotSavedFlag();
		}

		/// <summary>
		/// The .dts text of the set: the entries that have a value, with modifiedOnly only the
		/// modified ones (nothing at all when none is).
		/// </summary>
		public void BuildString(StringBuilder sb, bool modifiedOnly, bool b)
		{
			List<string> keys = new List<string>();
			Dictionary<string, List<string>> recs = new Dictionary<string, List<string>>();
			foreach (DataObj obj in m_list)
			{
				if (isHeading(obj) || obj.m_strValue == null || (modifiedOnly && !obj.m_bModified))
					continue;
				string key = obj.m_iIdx > 0 ? "#" + obj.m_iIdx : obj.m_strVIDTSCode ?? obj.m_strId;
				if (!recs.ContainsKey(key))
				{
					keys.Add(key);
					recs[key] = new List<string> { obj.m_strVIDTSCode ?? obj.m_strId };
				}
				int stars = obj.m_strVIDTSCode == null ? 1 : obj.m_iVidtsStars;
				while (recs[key].Count <= stars)
					recs[key].Add("");
				recs[key][stars] = obj.m_strValue;
			}
			if (keys.Count == 0 && (modifiedOnly || m_journal.Count == 0))
				return;
			string[] eva = (mach_EVA ?? "5.0").Split('.');
			if (m_fileType != FileType.RawData || m_Identifier != null)	// raw data without identifier stays without header
				sb.Append("DXS*" + m_Identifier + "*" + (m_fileType == FileType.Statistic ? "VA" : "CF") + "*" + eva[0] + "*" + (eva.Length > 1 ? eva[1] : "0") + "\r\n");
			foreach (string key in keys)
				sb.Append(string.Join("*", recs[key].ToArray()) + "\r\n");
			if (!modifiedOnly)
				foreach (Journal j in m_journal)
					sb.Append(string.Join("*", new string[] { "EA1", j.code, j.datum.ToString("yyyyMMdd"), j.datum.ToString("HHmmss"),
						j.sequenzNo.ToString(), j.arg0, j.arg1, j.arg2, j.status }) + "\r\n");
		}

		public string getIdentifier()
		{
			return header(0);
		}

		public string searchTypeString()
		{
			return header(0) ?? "";
		}

		/// <summary>
		/// EVA-DTS version of the data ("6.1"), from the header; "5.0" when the data has none.
		/// </summary>
		public string getEVA()
		{
			string v = header(2), r = header(3);
			return v == null ? "5.0" : v + "." + (r ?? "0");
		}
		#endregion

		#region List
		/// <summary>
		/// Builds the entries: the descriptor's with their values from the data, then the records
		/// that no entry took as raw data.
		/// </summary>
		public void CompileData()
		{
			m_list = new ArrayList();
			bool[] used = new bool[m_records.Count];
			foreach (DataObj d in m_descr)
			{
				DataObj obj = (DataObj)clone.Invoke(d, null);
				if (isHeading(obj))
					obj.m_strValue = obj.m_strDefault ?? "0";
				else
				{
					string code = obj.m_strVIDTSCode ?? obj.m_strId;
					int stars = obj.m_strVIDTSCode == null ? 1 : obj.m_iVidtsStars;
					for (int r = 0; r < m_records.Count; r++)
						if (m_records[r][0] == code)
						{
							used[r] = true;
							if (stars < m_records[r].Length)
							{
								obj.m_strValue = m_records[r][stars];
								obj.m_bAvailable = true;
							}
							break;
						}
				}
				m_list.Add(obj);
			}
			for (int r = 0; r < m_records.Count; r++)
			{
				string[] f = m_records[r];
				if (used[r] || f[0] == "DXS")
					continue;
				m_list.Add(rawObj(f[0], f[0], (int)EDatenTypen.eTypeLongText, "0", r + 1, 0));
				for (int i = 1; i < f.Length; i++)
					m_list.Add(rawObj(f[0] + "*" + i, f[0] + i.ToString("00"), TYPE_VALUE, f[i], r + 1, i));
			}
			m_newList = true;
		}

		static DataObj rawObj(string id, string name, int type, string value, int rec, int stars)
		{
			DataObj obj = new DataObj();
			obj.m_strId = id;
			obj.m_strName = name;
			obj.m_iType = type;
			obj.m_strValue = value;
			obj.m_strFormat = "{0}";
			obj.m_iMaxValue = int.MaxValue;
			obj.m_strVIDTSCode = id.Split('*')[0];
			obj.m_iVidtsStars = stars;
			obj.m_iIdx = rec;
			obj.m_bAvailable = true;
			return obj;
		}

		/// <summary>
		/// Builds the entries anew (after the identifier or the EVA version changed); they keep
		/// their values and flags.
		/// </summary>
		public void RebuildObjList()
		{
			ArrayList old = m_list;
			CompileData();
			foreach (DataObj o in old)
			{
				DataObj n = this[o.m_strId];
				if (n == null || o.m_iIdx > 0)
					continue;
				n.m_strValue = o.m_strValue;
				n.m_strChangedValue = o.m_strChangedValue;
				n.m_bChangeValue = o.m_bChangeValue;
				n.m_bModified = o.m_bModified;
				n.m_bNotSaved = o.m_bNotSaved;
				n.m_bAvailable = o.m_bAvailable;
			}
		}

		public void ClearAll()
		{
			m_list = new ArrayList();
			m_records.Clear();
			m_journal.Clear();
			m_newList = false;
		}
		#endregion

		#region Variants and defaults
		/// <summary>
		/// 1-based number of the variant text; null takes the variant of the data. 0: none
		/// chosen. A type without variants has the one variant 1.
		/// </summary>
		public int getVariante(string variantText)
		{
			if (m_typ.VariantenList.Count == 0)
				return 1;
			DataObj v = this["Variante"];
			if (variantText == null)
			{
				if (v == null || v.m_strValue == null)
					return 0;
				variantText = m_typ.getVariantenText(v.m_strValue);
			}
			int idx = m_typ.getVariantenIdx(variantText);
			if (idx > 0 && v != null)
				v.m_strValue = variantText;
			return idx;
		}

		/// <summary>
		/// Gives entries their variant's default: all of them, or only those without a value.
		/// </summary>
		public void SetDefaults(bool all, int variante)
		{
			foreach (DataObj obj in m_list)
			{
				if (isHeading(obj) || obj.m_iIdx > 0 || (!all && obj.m_strValue != null))
					continue;
				string def = defaultOf(obj, variante);
				if (def == obj.m_strValue)
					continue;
				obj.m_strValue = def;
				obj.m_bModified = true;
				obj.m_bNotSaved = true;
			}
		}

		/// <summary>
		/// Writes the header entries from the set: DTS version and revision from mach_EVA and the
		/// variant's text.
		/// </summary>
		public void SetHeaders(int variante)
		{
			string[] eva = (mach_EVA ?? "5.0").Split('.');
			if (this["DTSVersion"] != null)
				this["DTSVersion"].m_strValue = eva[0];
			if (this["DTSRevision"] != null && eva.Length > 1)
				this["DTSRevision"].m_strValue = eva[1];
			if (this["Variante"] != null && variante > 0 && variante <= m_typ.VariantenList.Count)
				this["Variante"].m_strValue = ((Variante)m_typ.VariantenList[variante - 1]).text;
		}

		/// <summary>
		/// The EVA 6.1 flag of the machine ("Control Flag 20") follows mach_EVA.
		/// </summary>
		public void checkEVA61Flag()
		{
			DataObj flag = this["Control Flag 20"];
			if (flag != null)
				flag.m_strValue = mach_EVA == "6.1" ? "1" : "0";
		}

		/// <summary>
		/// Records of the data that hold no value are deleted, so their entries count as
		/// missing and get their defaults.
		/// </summary>
		public void searchfor_emptyWZ()
		{
			m_records.RemoveAll(r => r[0] != "DXS" && Array.TrueForAll(r, f => f.Length == 0 || f == r[0]));
		}

		/// <summary>
		/// SC/PL, FS/SUE-LM and Auster DE machines name themselves with separators
		/// ("SC/PL", "FS/SUE-LM", "AUSTER DE"); their identifier is written plain.
		/// </summary>
		public void searchfor_SCPL_FSSUELM_AUSTERD()
		{
			foreach (string[] r in m_records)
				if (r[0] == "DXS" && r.Length > 1)
				{
					string plain = r[1].Replace("/", "").Replace("-", "").Replace(" ", "").ToUpper();
					if (plain == "SCPL" || plain == "FSSUELM" || plain.StartsWith("AUSTERD"))
					{
						if (m_Identifier == r[1])
							m_Identifier = plain;
						r[1] = plain;
					}
				}
		}
		#endregion

		#region Flags and pending edits
		public void resetModifiedFlag()
		{
			foreach (DataObj obj in m_list)
				obj.m_bModified = false;
		}

		/// <summary>
		/// The values as they are now count as saved.
		/// </summary>
		public void resetNotSavedFlag()
		{
			m_saved.Clear();
			foreach (DataObj obj in m_list)
			{
				obj.m_bNotSaved = false;
				m_saved[obj] = obj.m_strValue;
			}
		}

		/// <summary>
		/// False when an entry was changed since the set was last saved, loaded or received.
		/// </summary>
		public bool isDataSaved()
		{
			bool saved = true;
			foreach (DataObj obj in m_list)
			{
				string v;
				if (!m_saved.TryGetValue(obj, out v) || v != obj.m_strValue)
					obj.m_bNotSaved = true;
				saved &= !obj.m_bNotSaved;
			}
			return saved;
		}

		public bool isChanged()
		{
			foreach (DataObj obj in m_list)
				if (obj.m_bChangeValue)
					return true;
			return false;
		}

		/// <summary>
		/// Takes over the pending edits as values.
		/// </summary>
		public void SetChanges()
		{
			foreach (DataObj obj in m_list)
				if (obj.m_bChangeValue)
				{
					obj.m_strValue = obj.m_strChangedValue;
					obj.m_bModified = true;
					obj.m_bNotSaved = true;
				}
		}

		public void resetChanges()
		{
			foreach (DataObj obj in m_list)
			{
				obj.m_bChangeValue = false;
				obj.m_strChangedValue = null;
			}
		}
		#endregion
	}
}
