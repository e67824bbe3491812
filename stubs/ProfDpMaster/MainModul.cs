// Stand-in for the PROFIBUS DP master DLL behind ProfDpClass's MainModul, and for the user32
// calls MainModul also carries (Mono has no Win32 message queue): no master board exists here, so
// this simulates one master with a few slaves on its bus, with the calls MProfDp makes.
// Requests answer at once in MProfDp's form: status in the low 16 bits (MDP_INCOMPLETE 20 when
// accepted, else the refusal), request ID in the high 16 bits. The finished request, each bus
// cycle and each DPE indication are then posted to the window given to DPSetUserMsg, with
// wParam the event's bit (1 DP, 2 DP cycle, 4 DPE) and lParam the request ID, cycle number or
// connection reference. As in Win32, a window belongs to the thread that created it, PostMessageA
// queues to that thread, GetMessageA takes from the calling thread's queue (0 on WM_QUIT) and
// DispatchMessageA calls the window procedure of the window's class.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Threading;

namespace ProfDpClass
{
    public static unsafe class MainModul
    {
        const uint INCOMPLETE = 20, SLAVE_NOT_FOUND = 14, ILL_ADDRESS = 10, NOT_OPEN = 5, FDL_LOAD_FAILED = 4, CALLED_TWICE = 2;
        const int Features = 0x07;  // the converter offers features 0, 1 and 2

        static readonly object Lock = new object();
        static bool Open;
        static HashSet<byte> Bus;
        static ushort LastID;
        static IntPtr Target;
        static uint UserMsg, Events;
        static int Cycles;
        static Timer CycleTimer;

        public delegate int WNDPROC(void* hWnd, uint Msg, uint wParam, int lParam);
        public struct MSG { public IntPtr hwnd; public uint message, wParam; public int lParam; }
        const uint WM_QUIT = 0x12;
        static readonly Dictionary<string, WNDPROC> Classes = new Dictionary<string, WNDPROC>();
        class Window { public WNDPROC Proc; public BlockingCollection<MSG> Queue; }
        static readonly Dictionary<IntPtr, Window> Windows = new Dictionary<IntPtr, Window>();
        static int LastWindow;
        [ThreadStatic] static BlockingCollection<MSG> Queue;

        public static uint DPInit(sbyte* DllName, sbyte* InitString)
        {
            lock (Lock)
            {
                if (Open) return CALLED_TWICE;
                if (*DllName == 0) return FDL_LOAD_FAILED;
                // The bus as found at power-up: two configured slaves and a new one at the default address 126.
                Bus = new HashSet<byte> { 3, 4, 126 };
                Open = true;
                Events = 0;
                CycleTimer = new Timer(Cycle, null, 100, 100);
                return 0;
            }
        }

        public static uint DPExit()
        {
            lock (Lock)
            {
                if (!Open) return NOT_OPEN;
                Open = false;
                CycleTimer.Dispose();
                return 0;
            }
        }

        static void Cycle(object state)
        {
            lock (Lock)
                if (Open && (Events & 2) != 0) PostMessageA(Target.ToPointer(), UserMsg, 2, ++Cycles);
        }

        public static uint DPSetUserMsg(void* hWnd, uint Reserved, uint Msg, uint EventMask)
        {
            lock (Lock)
            {
                if (!Open) return NOT_OPEN;
                Target = (IntPtr)hWnd;
                UserMsg = Msg;
                Events = EventMask;
                return 0;
            }
        }

        // Takes a request ID; a request the master refuses keeps its ID in the high half too.
        // An accepted one is finished on the spot and reported as a DP event.
        static uint Request(byte SlvAddr, Func<uint> Job)
        {
            lock (Lock)
            {
                if (!Open) return NOT_OPEN;
                uint ID = (uint)++LastID << 16;
                uint status = SlvAddr > 126 ? ILL_ADDRESS : !Bus.Contains(SlvAddr) ? SLAVE_NOT_FOUND : Job();
                if (status == INCOMPLETE && (Events & 1) != 0) PostMessageA(Target.ToPointer(), UserMsg, 1, LastID);
                return ID | status;
            }
        }

        public static uint DPIdentifySlave(byte SlvAddr, int Reserved, int NoRetry)
        {
            return Request(SlvAddr, () => INCOMPLETE);
        }

        public static uint DPGetCfg(byte SlvAddr, int Reserved1, int Reserved2)
        {
            return Request(SlvAddr, () => INCOMPLETE);
        }

        public static uint DPChangeAddress(byte OldAddr, byte NewAddr)
        {
            return Request(OldAddr, () =>
            {
                if (NewAddr > 125 || !Bus.Add(NewAddr)) return ILL_ADDRESS;
                Bus.Remove(OldAddr);
                return INCOMPLETE;
            });
        }

        public static uint DPCloseSlave(byte SlvAddr)
        {
            return Request(SlvAddr, () => INCOMPLETE);
        }

        // No DPE connection can be initiated through MProfDp, so destroying one only posts its
        // closed indication.
        public static uint DPEDestroyConnection(uint CRef)
        {
            lock (Lock)
            {
                if (!Open) return NOT_OPEN;
                if ((Events & 4) != 0) PostMessageA(Target.ToPointer(), UserMsg, 4, (int)CRef);
                return 0;
            }
        }

        // Nonzero on success.
        public static int DPSetFDLReceiveTimeout(uint Timeout)
        {
            lock (Lock)
            {
                return Open && Timeout > 0 ? 1 : 0;
            }
        }

        // Nonzero when the converter has the feature.
        public static int WhichConvFeature(byte Feature, int Reserved)
        {
            return Feature < 32 ? (Features >> Feature) & 1 : 0;
        }

        static BlockingCollection<MSG> ThreadQueue()
        {
            return Queue ?? (Queue = new BlockingCollection<MSG>());
        }

        // Nonzero when registered; zero when the class exists already.
        public static ushort RegisterClassA(sbyte* ClassName, WNDPROC WndProc)
        {
            lock (Classes)
            {
                string name = new string(ClassName);
                if (Classes.ContainsKey(name)) return 0;
                Classes[name] = WndProc;
                return (ushort)Classes.Count;
            }
        }

        public static void* CreateWindowExA(sbyte* ClassName)
        {
            WNDPROC proc;
            lock (Classes)
                if (!Classes.TryGetValue(new string(ClassName), out proc)) return null;
            lock (Windows)
            {
                IntPtr hWnd = (IntPtr)(++LastWindow);
                Windows[hWnd] = new Window { Proc = proc, Queue = ThreadQueue() };
                return hWnd.ToPointer();
            }
        }

        public static int DestroyWindow(void* hWnd)
        {
            lock (Windows)
                return Windows.Remove((IntPtr)hWnd) ? 1 : 0;
        }

        // Nonzero when the message was queued; zero for a window that does not exist.
        public static int PostMessageA(void* hWnd, uint Msg, uint wParam, int lParam)
        {
            lock (Windows)
            {
                Window window;
                if (!Windows.TryGetValue((IntPtr)hWnd, out window)) return 0;
                window.Queue.Add(new MSG { hwnd = (IntPtr)hWnd, message = Msg, wParam = wParam, lParam = lParam });
                return 1;
            }
        }

        public static void PostQuitMessage(int ExitCode)
        {
            ThreadQueue().Add(new MSG { message = WM_QUIT, wParam = (uint)ExitCode });
        }

        // Waits for the calling thread's next message; zero on WM_QUIT.
        public static int GetMessageA(out MSG Msg)
        {
            Msg = ThreadQueue().Take();
            return Msg.message == WM_QUIT ? 0 : 1;
        }

        public static int DispatchMessageA(ref MSG Msg)
        {
            Window window;
            lock (Windows)
                if (!Windows.TryGetValue(Msg.hwnd, out window)) return 0;
            return window.Proc(Msg.hwnd.ToPointer(), Msg.message, Msg.wParam, Msg.lParam);
        }
    }
}

namespace ProfDpClassPrivate
{
    // The native layouts MProfDp reads by byte offset (DpData2MDpData, MDPESetNegConf).
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 1456)]
    public struct DP_DATA { }

    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
    public struct DPE_CONF_NEG_DATA { public int CRef; public byte ErrorDecode, ErrorCode1, ErrorCode2; }
}
