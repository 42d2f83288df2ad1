// Stands in for the interface drivers that BasisModul.CTransfer loads by Protocoll.Assembly/Class
// (serial/modem IntfRemote, the native EOP driver of IntfEop, IrDA, USB) and for the vending machine behind
// them. The machine's data is the .dts text in the file <m_strDataPath>\<DataFile of the ini section,
// default machine.dts>; the data folder is the line to the machine: while it is missing nothing answers.
// Like the real drivers it reports only through window messages to CTransfer.m_HWndStatus (the Monitor).
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace IntfStandIn
{
	public class CIntfStandIn
	{
		private const int TIMEOUT = 2000;	// ms the machine is waited for
		private const int STEP = 50;		// ms one telegram takes

		private Control m_monitor;
		private MethodInfo m_wndProc;
		private int m_iDebugMode;
		private string m_strDataPath;
		private string m_strDataFile;
		private Thread m_thread;
		private volatile bool m_bAbort;
		private string m_strData;

		// t is the CTransfer; its fields hold the session's settings.
		public void open(object t)
		{
			m_monitor = Control.FromHandle((IntPtr)Field(t, "m_HWndStatus"));
			m_wndProc = typeof(Control).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance);
			m_iDebugMode = (int)Field(t, "m_iDebugMode");
			m_strDataPath = (string)Field(t, "m_strDataPath");
			m_strDataFile = Path.Combine(m_strDataPath, IniValue((string)Field(t, "m_strIniFile"), (string)Field(t, "m_strSection"), "DataFile") ?? "machine.dts");
			m_bAbort = false;
		}

		public void receiveData(int[] lists, bool delete)
		{
			Start(() =>
			{
				foreach (int list in lists)
				{
					if (list <= 0) continue;
					if (!Send(status.eRECEIVE_LIST_REQUEST, list) || !Send(status.eLIST_RECEIVED, list)) return;
				}
				if (!File.Exists(m_strDataFile)) { Send(status.eERROR, 0); return; }
				string text = File.ReadAllText(m_strDataFile, Encoding.Default);
				Traffic(message.WMU_RAWDATA_RECEIVE, text);
				if (m_bAbort) return;
				m_strData = text;
				if (delete) File.WriteAllText(m_strDataFile, "", Encoding.Default);
				Send(status.eREADY_RECEIVE, 0);
			});
		}

		public void transmitData(int[] lists, string data, bool full)
		{
			Start(() =>
			{
				foreach (int list in lists)
				{
					if (list <= 0) continue;
					if (!Send(status.eSEND_LIST_REQUEST, list) || !Send(status.eLIST_SEND, list)) return;
				}
				Traffic(message.WMU_RAWDATA_TRANSMIT, data);
				if (m_bAbort) return;
				// The machine takes over each record it is sent, field by field, and keeps the rest;
				// journal records are added.
				List<string> lines = File.Exists(m_strDataFile) ? new List<string>(File.ReadAllLines(m_strDataFile, Encoding.Default)) : new List<string>();
				foreach (string line in data.Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries))
				{
					string[] sent = line.Split('*');
					int i = sent[0] == "EA1" ? -1 : lines.FindIndex(l => l.Split('*')[0] == sent[0]);
					if (i < 0) { lines.Add(line); continue; }
					List<string> kept = new List<string>(lines[i].Split('*'));
					for (int f = 1; f < sent.Length; f++)
					{
						while (kept.Count <= f) kept.Add("");
						if (sent[f] != "") kept[f] = sent[f];
					}
					lines[i] = string.Join("*", kept.ToArray());
				}
				File.WriteAllLines(m_strDataFile, lines.ToArray(), Encoding.Default);
				Send(status.eREADY_SEND, 0);
			});
		}

		public void uploadData(string file, int module, int category)
		{
			Start(() =>
			{
				if (!Send(status.eSTART_TRANSFER, 0)) return;
				if (!File.Exists(file)) { Send(status.eERROR, 0); return; }
				File.Copy(file, Path.Combine(m_strDataPath, Path.GetFileName(file)), true);
				Send(status.eREADY_SEND, 0);
			});
		}

		public string getData()
		{
			return m_strData;
		}

		public void releaseBuffer()
		{
			m_strData = null;
		}

		public void abort()
		{
			m_bAbort = true;
		}

		public void close()
		{
			if (m_thread != null && m_thread != Thread.CurrentThread) m_thread.Join();
			m_thread = null;
		}

		// Connects to the machine (waits for it up to TIMEOUT), then runs the job on a worker thread.
		private void Start(Action job)
		{
			m_strData = null;
			m_thread = new Thread(() =>
			{
				if (!Send(status.eSTART_INIT, 0)) return;
				int waited = 0;
				while (!Directory.Exists(m_strDataPath))
				{
					if (m_bAbort) return;
					if (waited >= TIMEOUT) { Send(status.eTIMEOUT, 0); return; }
					Thread.Sleep(STEP);
					waited += STEP;
				}
				if (Send(status.eEND_INIT, 0)) job();
			});
			m_thread.IsBackground = true;
			m_thread.Start();
		}

		// One status message; false once aborted.
		private bool Send(status s, int lParam)
		{
			Thread.Sleep(STEP);
			if (m_bAbort) return false;
			Post(message.WMU_STATUS, (int)s, (IntPtr)lParam);
			return true;
		}

		// The line's traffic for the Monitor (not when it is off): byte count and an HGlobal it frees.
		private void Traffic(message msg, string text)
		{
			if (m_iDebugMode == 0 || m_bAbort) return;
			byte[] bytes = Encoding.Default.GetBytes(text);
			IntPtr p = Marshal.AllocHGlobal(bytes.Length);
			Marshal.Copy(bytes, 0, p, bytes.Length);
			Post(msg, bytes.Length, p);
		}

		// Delivers the message to the Monitor's WndProc on the UI thread.
		private void Post(message msg, int wParam, IntPtr lParam)
		{
			Control c = m_monitor;
			try
			{
				c.BeginInvoke((MethodInvoker)(() => m_wndProc.Invoke(c, new object[] { Message.Create(c.Handle, (int)msg, (IntPtr)wParam, lParam) })));
			}
			catch (InvalidOperationException) { }	// the window was closed during the transfer
		}

		private static object Field(object o, string name)
		{
			return o.GetType().GetField(name).GetValue(o);
		}

		// key=value from [section] of the ini file, null if absent.
		private static string IniValue(string file, string section, string key)
		{
			if (file == null || !File.Exists(file)) return null;
			bool inSection = false;
			foreach (string raw in File.ReadAllLines(file, Encoding.Default))
			{
				string line = raw.Trim();
				int eq = line.IndexOf('=');
				if (line.StartsWith("["))
					inSection = string.Equals(line, "[" + section + "]", StringComparison.OrdinalIgnoreCase);
				else if (inSection && eq > 0 && string.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase))
					return line.Substring(eq + 1).Trim();
			}
			return null;
		}
	}
}
