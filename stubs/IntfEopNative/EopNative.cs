// Stands in for the native (mixed-mode C++) part of the EOP driver that CIntfEop calls: the protocol
// objects CEop, CBaseProt and CBaseDdcmp and the entry points C.BasisModul.Module1.akj/aiq. The real
// code talks DDCMP to a machine over a line; there is no line here, so a receive gets nothing. As the
// native part does, it tells the status window (CTransfer's Monitor) by a status message when it ends.
using System;
using System.Reflection;
using System.Windows.Forms;

public struct CBaseProt
{
	public int m_iBufSize;
}

public struct CBaseDdcmp
{
	public int m_iBufSize;
	public int m_bDeleteData;
	public IntPtr m_hWndStatus;
}

// Laid out so that a CEop* may be read as either base, as CIntfEop casts it.
public struct CEop
{
	public int m_iBufSize;
	public int m_bDeleteData;
	public IntPtr m_hWndStatus;
}

namespace C.BasisModul
{
	public static unsafe class Module1
	{
		// Sets the protocol's buffer size.
		public static void akj(CBaseProt* prot, int bufSize)
		{
			prot->m_iBufSize = bufSize;
		}

		// Receives into the buffer as a zero-terminated string; with no line, nothing arrives. Then
		// eREADY_RECEIVE goes to the status window, through its message queue.
		public static void aiq(CBaseDdcmp* ddcmp, sbyte* buffer)
		{
			if (ddcmp->m_iBufSize > 0) buffer[0] = 0;
			Control c = Control.FromHandle(ddcmp->m_hWndStatus);
			c.BeginInvoke((MethodInvoker)(() => typeof(Control).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance)
				.Invoke(c, new object[] { Message.Create(c.Handle, (int)message.WMU_STATUS, (IntPtr)(int)status.eREADY_RECEIVE, IntPtr.Zero) })));
		}
	}
}
