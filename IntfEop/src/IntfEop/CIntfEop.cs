/*
 * Wraps a native protocol block held in unmanaged memory. open allocates it and sets its buffer
 * size and status window. receiveData fills a fresh unmanaged text buffer through two native
 * calls, getData reads that buffer as an ANSI string, and close frees both. Calls should run open,
 * receiveData, getData, then close.
 */
using System;
using System.Runtime.InteropServices;

namespace IntfEop
{
    public class CIntfEop
    {

         unsafe public CEop* m_pEop;
         public IntPtr m_ptrBuffer;
         public Boolean m_bThreadRunning;

        // t is the CTransfer: the native protocol object is made for its status window, which it
        // tells when a receive has ended.
        unsafe public void open(object t)
        {
            m_pEop = (CEop*)Marshal.AllocHGlobal(sizeof(CEop));
            m_pEop->m_iBufSize = 1024000;
            // Reads the public field m_HWndStatus by reflection, so any object carrying such an
            // IntPtr field works here.
            m_pEop->m_hWndStatus = (IntPtr)t.GetType().GetField("m_HWndStatus").GetValue(t);
        }
        public string getData()
        {
            return Marshal.PtrToStringAnsi(m_ptrBuffer);
        }
        unsafe public void close()
        {
            releaseBuffer();
            Marshal.FreeHGlobal((IntPtr)m_pEop);
            m_pEop = null;
        }
        public void abort()
        {
        }
        [return: MarshalAs(UnmanagedType.U1)]
        unsafe public  Boolean receiveData(int[] i_iListTab,[MarshalAs(UnmanagedType.U1)]Boolean bDelete)
        {
            m_ptrBuffer = Marshal.AllocHGlobal(1024000);

            C.BasisModul.Module1.akj((CBaseProt*)m_pEop, m_pEop->m_iBufSize);
            m_pEop->m_bDeleteData = bDelete?1:0;

            C.BasisModul.Module1.aiq((CBaseDdcmp*)m_pEop,(sbyte*)m_ptrBuffer.ToPointer());
            return true;
        }
        public void releaseBuffer() 
        {
            Marshal.FreeHGlobal(m_ptrBuffer);
            // Zeroing the pointer lets close follow releaseBuffer without a second free, since
            // FreeHGlobal ignores IntPtr.Zero.
            m_ptrBuffer = IntPtr.Zero;
        }
        public void arx()
        {
            GC.SuppressFinalize(this);
        }
    }
}
