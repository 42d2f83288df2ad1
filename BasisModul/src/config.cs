using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using FehlerMeldung;

namespace BasisModul
{
	/// <summary>
	/// Program settings and licence state: the folder of the program's files, the machine-type list
	/// (Automaten.ini), the interfaces (sections Protocoll1..n of Zenmeto.ini) and the user's
	/// settings (Settings.ini), all in m_BasePath.
	/// </summary>
	public class config
	{
		public enum VersionType { Full, Test, Demo }

		public bool m_bErrors;
		public bool m_bNoDongle;
		public bool m_bShowLog;
		public bool m_bShowId;
		public string m_strCulture;
		public int m_iLangIdx;
		public string m_BasePath;
		public string m_Version;
		public VersionType m_iTestVersion;
		public DateTime m_testEndDate;
		public string m_AutomatenTyp = "HG";
		public ArrayList m_AutomatenTypen = new ArrayList();
		public ArrayList m_AutomatenTypenHG = new ArrayList();
		public ArrayList m_AutomatenTypenKG = new ArrayList();
		public AutomatenType m_StatisticTyp;
		public ArrayList m_Protocolls = new ArrayList();

		// Marker and stored checksum of the program file, as in the frame.
		byte[] m_i8CRC32 = {0xfe,0x33,0x10,0x8a,0xd1,0x73,0xd5,0x0a};
		Dictionary<string, string> m_settings = new Dictionary<string, string>();

		public config()
		{
			m_BasePath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('\\', '/');
			m_Version = Assembly.GetExecutingAssembly().GetName().Version.ToString();
			Fehler.ParameterInit(true, true, m_BasePath);
			try
			{
				if (File.Exists(m_BasePath + "\\Settings.ini"))
					m_settings = readIni(m_BasePath + "\\Settings.ini")[""];
				m_strCulture = getSetting("Sprache") ?? "de";
				m_iLangIdx = m_strCulture == "en" ? 1 : 0;
				m_bShowLog = getSetting("ShowLog") == "1";

				Dictionary<string, Dictionary<string, string>> ini = readIni(m_BasePath + "\\Zenmeto.ini");
				for (int i = 1; ini.ContainsKey("Protocoll" + i); i++)
				{
					Dictionary<string, string> s = ini["Protocoll" + i];
					Protocoll p = new Protocoll();
					p.Name = value(s, "Name");
					p.Assembly = value(s, "Assembly");
					p.Class = value(s, "Class");
					p.passcode = value(s, "passcode");
					p.securitycode = value(s, "securitycode");
					p.progflag = Convert.ToInt32(value(s, "progflag") ?? "0");
					p.port.AddRange(list(s, "Port"));
					p.baud.AddRange(list(s, "Baud"));
					m_Protocolls.Add(p);
				}

				foreach (KeyValuePair<string, Dictionary<string, string>> s in readIni(m_BasePath + "\\Automaten.ini"))
				{
					if (s.Key == "") continue;
					AutomatenType typ = new AutomatenType();
					typ.Name = value(s.Value, "Name");
					typ.Typ = value(s.Value, "Typ");
					typ.AssemblyDialog = value(s.Value, "AssemblyDialog");
					typ.ClassDialog = value(s.Value, "ClassDialog");
					typ.DescriptorFile = value(s.Value, "DescriptorFile");
					foreach (string v in list(s.Value, "Varianten"))
						typ.VariantenList.Add(new Variante { text = v });
					foreach (string id in list(s.Value, "Identifier"))
						typ.IdentifierList.Add(new Identifier { text = id });
					typ.strEVAVersion = list(s.Value, "EVA");
					typ.InListNr = Array.ConvertAll(list(s.Value, "InList"), int.Parse);
					typ.OutListNr = Array.ConvertAll(list(s.Value, "OutList"), int.Parse);
					if (s.Key == "Statistik")
						m_StatisticTyp = typ;
					else
					{
						m_AutomatenTypen.Add(typ);
						// Each list holds only its own Typ, so AutomatenAuswahl's combo index is its list index.
						if (typ.Typ == "KG") m_AutomatenTypenKG.Add(typ);
						else if (typ.Typ == "HG") m_AutomatenTypenHG.Add(typ);
					}
				}
			}
			catch (Exception e)
			{
				m_bErrors = true;
				Fehler.Meldung(Fehler.Art.Schwer, "InitFehler1", e.Message, e.StackTrace);
			}
		}

		/// <summary>
		/// The dongle must answer; a test licence also ends at its end date. Without the dongle's
		/// library no dongle is there.
		/// </summary>
		public bool bCheckDongleAndVersion()
		{
			try
			{
				if (!new Matrix().App_Encrypt())
					return false;
			}
			catch (DllNotFoundException)
			{
				m_bNoDongle = true;
				return false;
			}
			return m_iTestVersion != VersionType.Test || DateTime.Now <= m_testEndDate;
		}

		/// <summary>
		/// Checksum of the running program file against the value stored with its marker.
		/// </summary>
		public bool bCheckCRC()
		{
			try
			{
				uint calc = new CCrc32(Assembly.GetEntryAssembly().Location).uiGetCRC32(m_i8CRC32);
				uint file = (uint)(m_i8CRC32[7] << 24 | m_i8CRC32[6] << 16 | m_i8CRC32[5] << 8 | m_i8CRC32[4]);
				return calc != 0 && calc == file;
			}
			catch (Exception)
			{
				return false;
			}
		}

		/// <summary>
		/// A demo licence transfers through no interface.
		/// </summary>
		public bool bIsProtocollRightType(string className)
		{
			return m_iTestVersion != VersionType.Demo;
		}

		public string getSetting(string key)
		{
			string v;
			return m_settings.TryGetValue(key, out v) ? v : null;
		}

		public void saveSetting(string key, string value)
		{
			m_settings[key] = value;
			using (StreamWriter w = new StreamWriter(m_BasePath + "\\Settings.ini"))
				foreach (KeyValuePair<string, string> s in m_settings)
					w.WriteLine(s.Key + "=" + s.Value);
		}

		static string value(Dictionary<string, string> section, string key)
		{
			string v;
			return section.TryGetValue(key, out v) ? v : null;
		}

		static string[] list(Dictionary<string, string> section, string key)
		{
			string v = value(section, key);
			return v == null || v.Length == 0 ? new string[0] : Array.ConvertAll(v.Split(','), x => x.Trim());
		}

		/// <summary>
		/// Sections of an ini file by name; lines before the first section go to "".
		/// </summary>
		static Dictionary<string, Dictionary<string, string>> readIni(string path)
		{
			Dictionary<string, Dictionary<string, string>> ini = new Dictionary<string, Dictionary<string, string>>();
			Dictionary<string, string> section = ini[""] = new Dictionary<string, string>();
			foreach (string raw in File.ReadAllLines(path))
			{
				string line = raw.Trim();
				if (line.StartsWith("[") && line.EndsWith("]"))
					section = ini[line.Substring(1, line.Length - 2)] = new Dictionary<string, string>();
				else if (line.IndexOf('=') > 0 && !line.StartsWith(";"))
					section[line.Substring(0, line.IndexOf('=')).Trim()] = line.Substring(line.IndexOf('=') + 1).Trim();
			}
			return ini;
		}
	}
}
