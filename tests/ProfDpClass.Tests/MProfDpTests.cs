/*
 * Tests MProfDp against the simulated master. One test runs accepted requests and a DPE destroy,
 * then polls until their events arrive from the message thread. The other checks that a refused
 * request throws with its status.
 */
using System.Threading;
using ProfDpClass;
using Xunit;

public class MProfDpTests
{
    [Fact]
    public void P1_RequestsAndEvents()
    {
        int dp = 0, cycle = 0, dpe = 0;
        using (MProfDp m = new MProfDp("ProfDpMaster", ""))
        {
            m.MDPEventDP += () => Interlocked.Increment(ref dp);
            m.MDPEventDPCycle += () => Interlocked.Increment(ref cycle);
            m.MDPEventDPE += () => Interlocked.Increment(ref dpe);
            m.MDPEnableDPEvent(true);
            m.MDPEnableDPCycleEvent(true);
            m.MDPEnableDPEEvent(true);
            short a, b, c, d;
            m.MDPIdentifySlave(126, false, out a);
            m.MDPChangeAddress(126, 7, out b);
            m.MDPGetCfg(7, out c);
            m.MDPCloseSlave(7, out d);
            // Every request takes the next ID from one shared counter, so the three after the
            // first follow in order.
            Assert.Equal(new[] { a + 1, a + 2, a + 3 }, new int[] { b, c, d });
            m.MDPEDestroyConnection(1);
            m.MDPSetFDLReceiveTimeout(100);
            m.MDPCheckConvFeature(1);
            // Polls for up to five seconds, because events arrive from the message-window thread
            // and each accepted request posts one DP event.
            for (int i = 0; i < 50 && (dp < 4 || cycle == 0 || dpe == 0); i++)
                Thread.Sleep(100);
        }
        Assert.Equal(4, dp);
        Assert.True(cycle > 0);
        Assert.Equal(1, dpe);
    }

    [Fact]
    public void RefusedRequestThrows()
    {
        using (MProfDp m = new MProfDp("ProfDpMaster", ""))
        {
            short id;
            MProfDp.CMProfDpException e = Assert.Throws<MProfDp.CMProfDpException>(() => m.MDPIdentifySlave(50, false, out id));
            // Address 50 is not on the simulated bus, which starts with slaves 3, 4 and 126.
            Assert.Equal(MProfDp.MDpResult.MDP_SLAVE_NOT_FOUND, e.m_ErrorCode);
        }
    }
}
