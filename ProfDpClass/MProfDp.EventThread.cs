using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace ProfDpClass
{
    public unsafe partial class MProfDp
    {
        /// <summary>
        /// Starts the event thread and waits for its message window, then opens the master. A
        /// failure from the master goes through ThrowMProfDpException while m_bInitializing is set,
        /// which shuts the library and the event thread down again before the exception leaves.
        /// </summary>
        private void InitClass([In] string DllName, [In] string InitString)
        {
            m_bInitializing = true;
            m_AccessMutex = new Mutex();
            // One entry per PROFIBUS address 0..126.
            m_DpDataList = new MDpData[127];
            m_WindowCreatedEvent = new ManualResetEvent(false);
            m_EventThread = new Thread(EventThread);
            m_EventThread.IsBackground = true;
            m_EventThread.Start();
            m_WindowCreatedEvent.WaitOne();

            AcquireMutex();
            sbyte* dllName = stackalloc sbyte[260];
            sbyte* initString = stackalloc sbyte[260];
            uint udword = MainModul.DPInit(ManagedString2LPCSTR(DllName, dllName, 260), ManagedString2LPCSTR(InitString, initString, 260));
            ThrowMProfDpException((int)udword);
            m_pMProfDp = this;
            m_bInitializing = false;
            ReleaseMutex();
        }

        /// <summary>
        /// Creates the message window whose handle the master gets through DPSetUserMsg (its class
        /// is registered once per process) and runs its message loop until the window procedure
        /// quits it on WM_DESTROY, which ExitClass posts.
        /// </summary>
        private void EventThread()
        {
            sbyte* className = stackalloc sbyte[16];
            ManagedString2LPCSTR("MProfDpMessage", className, 16);
            if (!m_bWndClassReg)
            {
                m_bWndClassReg = MainModul.RegisterClassA(className, WndProc) != 0;
            }
            m_hWndMessage = (IntPtr)MainModul.CreateWindowExA(className);
            m_WindowCreatedEvent.Set();

            MainModul.MSG msg;
            while (MainModul.GetMessageA(out msg) != 0)
            {
                MainModul.DispatchMessageA(ref msg);
            }
            MainModul.DestroyWindow(m_hWndMessage.ToPointer());
        }

        /// <summary>
        /// The master posts WM_USER + 1 (1025) with the bits of the events that occurred in wParam:
        /// bit 0 DP, bit 1 DP cycle, bit 2 DPE, as in the mask given to DPSetUserMsg.
        /// </summary>
        private static int WndProc(void* hWnd, uint Msg, uint wParam, int lParam)
        {
            MProfDp pMProfDp = m_pMProfDp;
            if (Msg == 1025 && pMProfDp != null)
            {
                if ((wParam & 1) != 0)
                    pMProfDp.SetDPEventDP();
                if ((wParam & 2) != 0)
                    pMProfDp.SetDPEventDPCycle();
                if ((wParam & 4) != 0)
                    pMProfDp.SetDPEventDPE();
            }
            else if (Msg == 2)
            {
                MainModul.PostQuitMessage(0);
            }
            return 0;
        }
    }
}
