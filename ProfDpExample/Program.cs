// The caller's part of ProfDpClass.MProfDp: opens the master, asks the new slave at address 126
// who it is, moves it to address 7, asks its configuration, closes it, and prints the request
// IDs and the events that come back.
using System;
using System.Threading;
using ProfDpClass;

class Program
{
    static void Main()
    {
        int cycles = 0;
        using (MProfDp dp = new MProfDp("ProfDpMaster", ""))
        {
            dp.MDPEventDP += () => Console.WriteLine("DP event: a request finished");
            dp.MDPEventDPCycle += () => Interlocked.Increment(ref cycles);
            dp.MDPEnableDPEvent(true);
            dp.MDPEnableDPCycleEvent(true);
            short id;
            dp.MDPIdentifySlave(126, false, out id);
            Console.WriteLine("identify slave 126: request " + id);
            dp.MDPChangeAddress(126, 7, out id);
            Console.WriteLine("change address 126 -> 7: request " + id);
            dp.MDPGetCfg(7, out id);
            Console.WriteLine("get configuration of slave 7: request " + id);
            dp.MDPCloseSlave(7, out id);
            Console.WriteLine("close slave 7: request " + id);
            try
            {
                dp.MDPGetCfg(126, out id);
            }
            catch (MProfDp.CMProfDpException e)
            {
                Console.WriteLine("get configuration of slave 126: " + e.m_ErrorCode);
            }
            Thread.Sleep(500);
        }
        Console.WriteLine("DP cycles seen: " + cycles);
    }
}
