/*
 * Wraps a native DP master library, reached through MainModul, in a managed class that serializes
 * every call with one instance mutex. Most public MDP* operations follow one pattern: take the
 * mutex, call MainModul, read the low 16 bits of the returned word as an MDpResult and the high 16
 * bits as a request ID, then release the mutex or throw through ThrowMProfDpException, which
 * releases it first. Three parameterless events are delivered by the SetDPEvent* methods, and the
 * MDPEnable* methods register a bit mask choosing which of them the native side reports to the
 * message window. DpData2MDpData copies a fixed-layout native block into an MDpData. Dispose leads
 * to ExitClass, which shuts the library down and joins the event thread.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Microsoft.VisualC;

namespace ProfDpClass
{
    public unsafe partial class MProfDp : IDisposable
    {
        /// <summary>
        /// The three handler types take no arguments, so raising an event only signals that
        /// something happened; no data travels with it.
        /// </summary>
        public delegate void DDPEventDP();

        public delegate void DDPEventDPCycle();

        public delegate void DDPEventDPE();

        /// <summary>
        /// Subscribing goes through the instance mutex. Because AcquireMutex gives up after one
        /// second, adding or removing a handler can itself throw CMProfDpException with
        /// MDP_CALLED_TWICE.
        /// </summary>
        public event DDPEventDP MDPEventDP
        {
            add
            {
                AcquireMutex();
                m_MDPEventDP = (DDPEventDP)Delegate.Combine(m_MDPEventDP, value);
                ReleaseMutex();
            }
            remove
            {
                AcquireMutex();
                m_MDPEventDP = (DDPEventDP)Delegate.Remove(m_MDPEventDP, value);
                ReleaseMutex();
            }
        }

        #region Nested Class

        /// <summary>
        /// The constructor is protected, so only the derived result classes can be created; each
        /// one adds the payload for its kind of result, such as m_Config or m_IdentNumber.
        /// </summary>
        public class MDpResultBase
        {
            public int m_ID;
            public MProfDp.MDpResult m_ResultCode;
            protected MDpResultBase(int ID, MProfDp.MDpResult ResultCode)
            {
                m_ID = ID;
                m_ResultCode = ResultCode;
            }
        }

        public class MDpResultOpenSlave : MDpResultBase
        {
            public MDpResultOpenSlave(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }
        }

        public class MDpResultCloseSlave : MDpResultBase
        {
            public MDpResultCloseSlave(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }
        }

        public class MDpResultGetCfg : MDpResultBase
        {
            public byte[] m_Config;
            public MDpResultGetCfg(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }
        }

        public class MDpResultSendPrm : MDpResultBase
        {
            public MDpResultSendPrm(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }
        }

        public class MDpResultIdent : MDpResultBase
        {
            public short m_IdentNumber;
            public MDpResultIdent(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }
        }

        public class MDpResultChangeAddress : MDpResultBase
        {
            public MDpResultChangeAddress(int ID, MProfDp.MDpResult ResultCode)
                : base(ID, ResultCode)
            {
            }

        }

        /// <summary>
        /// Carries an MDpResult rather than a message; callers inspect m_ErrorCode to learn why a
        /// call failed.
        /// </summary>
        public class CMProfDpException : Exception
        {
            public MProfDp.MDpResult m_ErrorCode;

            public CMProfDpException(int ErrorCode)
            {
                // Only the low 16 bits are kept, so a full native return word can be passed
                // straight in: 0x00050011 becomes 0x11 = 17, MDP_PRM_ERROR, and the high word is
                // dropped.
                this.m_ErrorCode = (MProfDp.MDpResult)(ErrorCode & 65535);
            }

            /// <summary>
            /// A default-constructed exception reports MDP_NO_ERROR, so m_ErrorCode alone does not
            /// show that anything went wrong.
            /// </summary>
            public CMProfDpException()
            {
                this.m_ErrorCode = MProfDp.MDpResult.MDP_NO_ERROR;
            }
        }

        public class MDpeAddAddrParam
        {
            public byte m_SAPI;
            public byte m_SSCL;
            public byte[] m_SNetAddr;
            public byte[] m_SMACAddr;
            public byte m_DAPI;
            public byte m_DSCL;
            public byte[] m_DNetAddr;
            public byte[] m_DMACAddr;
        }

        /// <summary>
        /// Protected constructor: only the concrete request classes are instantiated, and each
        /// carries m_CRef plus its own fields.
        /// </summary>
        public class MDpeReqBase
        {
            public int m_CRef;

            protected MDpeReqBase()
            {
            }
        }

        public class MDpeReqMASC2Reset : MDpeReqBase
        {
        }

        public class MDpeReqMASC2Init : MDpeReqBase
        {
            public byte m_RemAdd;
            public int m_SendTimeout;
            public byte m_FeaturesSupported1;
            public byte m_FeaturesSupported2;
            public byte m_ProfileFeaturesSupported1;
            public byte m_ProfileFeaturesSupported2;
            public int m_ProfileIdentNumber;
            public MDpeAddAddrParam m_AddAddrParam;

            public MDpeReqMASC2Init()
            {
                // Created up front so callers can fill the address fields without checking for
                // null first; the byte arrays inside it still start out null.
                m_AddAddrParam = new MDpeAddAddrParam();
            }
        }

        public class MDpeReqMASC2Abort : MDpeReqBase
        {
            public byte m_Subnet;
            public byte m_Reason;
        }

        public class MDpeReqMASCXRead : MDpeReqBase
        {
            public byte m_SlotNum;
            public byte m_Index;
            public byte m_Length;
        }

        public class MDpeReqMASCXWrite : MDpeReqBase
        {
            public byte m_SlotNum;
            public byte m_Index;
            public byte[] m_PduData;
        }

        public class MDpeReqMASC2Transport : MDpeReqBase
        {
            public byte m_SlotNum;
            public byte m_Index;
            public byte[] m_PduData;
        }

        public enum MDpeRejectCodes
        {
            MDPE_REJ_IV = 4,
            MDPE_REJ_ABORT = 3,
            MDPE_REJ_SE = 2,
            MDPE_REJ_PS = 1,
            MDPE_REJ_LE = 0,
        }

        public enum MDpeFaultCodes
        {
            MDPE_MSAC1_FAULT = 1,
            MDPE_DDLM_FDL_FAULT = 0,
        }

        /// <summary>
        /// Protected constructor, as with MDpeReqBase; every response carries m_CRef.
        /// </summary>
        public class MDpeRespBase
        {
            public int m_CRef;

            protected MDpeRespBase()
            {
            }
        }

        /// <summary>
        /// The three error bytes are filled by MDPESetNegConf from byte offsets 4, 5 and 6 of the
        /// native negative-confirmation block.
        /// </summary>
        public class MDpeRespConfNegBase : MDpeRespBase
        {
            public byte m_ErrorDecode;
            public byte m_ErrorCode1;
            public byte m_ErrorCode2;

            protected MDpeRespConfNegBase()
            {
            }
        }

        public class MDpeRespMSAC2ConfInitPos : MDpeRespBase
        {
            /// <summary>
            /// The new modifier declares a second field that hides MDpeRespBase.m_CRef. Code that
            /// writes m_CRef through an MDpeRespBase reference sets the base field, while code that
            /// reads it through this type sees a different field, so both sides must use the same
            /// static type.
            /// </summary>
            new public int m_CRef;
            public byte m_FeaturesSupported1;
            public byte m_FeaturesSupported2;
            public byte m_ProfileFeaturesSupported1;
            public byte m_ProfileFeaturesSupported2;
            public int m_ProfileIdentNumber;
            public MDpeAddAddrParam m_AddAddrParam;
            public byte m_MaxLenDataUnit;

            /// <summary>
            /// Allocates m_AddAddrParam for the same reason as MDpeReqMASC2Init: the nested fields
            /// can be written without a null check.
            /// </summary>
            public MDpeRespMSAC2ConfInitPos()
            {
                m_AddAddrParam = new MDpeAddAddrParam();
            }
        }

        public class MDpeRespMSAC2ConfInitNeg : MDpeRespConfNegBase
        {
            public MDpeRespMSAC2ConfInitNeg()
            {
            }
        }

        public class MDpeRespMSACXConfReadPos : MDpeRespBase
        {
            public byte[] m_Data;
            public MDpeRespMSACXConfReadPos()
            {
            }

        }

        public class MDpeRespMSACXConfReadNeg : MDpeRespConfNegBase
        {
            public MDpeRespMSACXConfReadNeg()
            {
            }

        }

        public class MDpeRespMSACXConfWritePos : MDpeRespBase
        {
            public byte m_Length;
            public MDpeRespMSACXConfWritePos()
            {
            }
        }

        public class MDpeRespMSACXConfWriteNeg : MDpeRespConfNegBase
        {
            public MDpeRespMSACXConfWriteNeg()
            {
            }
        }

        public class MDpeRespMSAC2ConfTransPos : MDpeRespBase
        {
            public byte[] m_Data;

            public MDpeRespMSAC2ConfTransPos()
            {
            }
        }

        public class MDpeRespMSAC2ConfTransNeg : MDpeRespConfNegBase
        {
            public MDpeRespMSAC2ConfTransNeg()
            {
            }
        }

        public class MDpeRespMSAC2ConfReset : MDpeRespBase
        {
            public MDpeRespMSAC2ConfReset()
            {
            }
        }

        public class MDpeRespMSAC2IndiAbort : MDpeRespBase
        {
            public bool m_LocallyGenerated;
            public byte m_Subnet;
            public byte m_ReasonCode;
            public int m_AdditionalDetail;
            public MDpeRespMSAC2IndiAbort()
            {
            }

        }

        public class MDpeRespMSAC2IndiClosed : MDpeRespBase
        {
            public MDpeRespMSAC2IndiClosed()
            {
            }
        }

        public class MDpeRespMSAC2IndiReject : MDpeRespBase
        {
            public MDpeRejectCodes m_ReasonCode;
            public MDpeRespMSAC2IndiReject()
            {
            }
        }

        public class MDpeRespMSAC2IndiFault : MDpeRespBase
        {
            public MDpeRespMSAC2IndiFault()
            {
            }
        }

        public class MDpeRespMASC1IndiStarted : MDpeRespBase
        {
            public MDpeRespMASC1IndiStarted()
            {
            }
        }

        public class MDpeRespMASC1IndiStopped : MDpeRespBase
        {
            public MDpeRespMASC1IndiStopped()
            {
            }

        }

        public class MDpeRespMASC1IndiReject : MDpeRespBase
        {
            public MDpeRejectCodes m_Status;
            public MDpeRespMASC1IndiReject()
            {
            }

        }

        public class MDpeRespMASC1IndiFault : MDpeRespBase
        {
            public MDpeFaultCodes m_Status;
            public MDpeRespMASC1IndiFault()
            {
            }

        }

        #endregion Nested Class

        public event DDPEventDPCycle MDPEventDPCycle
        {
            add
            {
                AcquireMutex();
                m_MDPEventDPCycle = (DDPEventDPCycle)Delegate.Combine(m_MDPEventDPCycle, value);
                ReleaseMutex();
            }
            remove
            {
                AcquireMutex();
                m_MDPEventDPCycle = (DDPEventDPCycle)Delegate.Remove(m_MDPEventDPCycle, value);
                ReleaseMutex();
            }
        }

        public event DDPEventDPE MDPEventDPE
        {
            add
            {
                AcquireMutex();
                m_MDPEventDPE = (DDPEventDPE)Delegate.Combine(m_MDPEventDPE, value);
                ReleaseMutex();
            }
            remove
            {
                AcquireMutex();
                m_MDPEventDPE = (DDPEventDPE)Delegate.Remove(m_MDPEventDPE, value);
                ReleaseMutex();
            }
        }

        /// <summary>
        /// The low 16 bits of a native return word are read as one of these values. MDP_INCOMPLETE
        /// is the value the request-style methods require before they hand back an ID.
        /// </summary>
        public enum MDpResult
        {
            MDP_NORESULT = 21,
            MDP_INCOMPLETE = 20,
            MDP_BAD_LENGTH = 19,
            MDP_CFG_AND_PRM_ERROR = 18,
            MDP_PRM_ERROR = 17,
            MDP_CFG_ERROR = 16,
            MDP_ILLEGAL_CONFIG = 15,
            MDP_SLAVE_NOT_FOUND = 14,
            MDP_SLAVE_NOT_OPEN = 13,
            MDP_SLAVE_OPEN = 12,
            MDP_SAP_OPEN_FAILED = 11,
            MDP_ILL_ADDRESS = 10,
            MDP_CONVERTER_FAILED = 9,
            MDP_OUT_OF_MEMORY = 8,
            MDP_NO_THREAD_ENABLED = 7,
            MDP_THREAD_ENABLED = 6,
            MDP_NOT_OPEN = 5,
            MDP_FDL_LOAD_FAILED = 4,
            MDP_OPEN_FAILED = 3,
            MDP_CALLED_TWICE = 2,
            MDP_GENERIC_ERROR = 1,
            MDP_NO_ERROR = 0,
        }

        /// <summary>
        /// Filled by DpData2MDpData. Every variable-length array gets its length from a single
        /// native byte, so none can be longer than 255.
        /// </summary>
        public class MDpData
        {
            public bool m_DPV1_Supported;
            public byte m_Max_Channel_Data_Length;
            public bool m_Extra_Alarm_SAP;
            public int m_C1_Response_Timeout;
            public byte[] m_NormParameters;
            public byte[] m_UserParameters;
            public byte[] m_Configuration;
            public byte[] m_OutputData;
            public byte[] m_InputData;
            public byte[] m_NormDiagnosis;
            public byte[] m_UserDiagnosis;
            public bool m_Communicate;
            public bool m_Operate;
            public bool m_NewDiag;
            public MDpData()
            {
            }
        }

        /// <summary>
        /// Read by ThrowMProfDpException: while it is true, a failure also runs ExitClass before
        /// the exception is thrown.
        /// </summary>
        private bool m_bInitializing;
        /// <summary>
        /// Set at the start of ExitClass; once it is true, the SetDPEvent* methods stop invoking
        /// handlers.
        /// </summary>
        private bool m_bTerminating;
        /// <summary>
        /// Indexed by slave address. MDPCloseSlave treats its length as the upper bound for valid
        /// addresses.
        /// </summary>
        private MDpData[] m_DpDataList;
        /// <summary>
        /// Taken by every public operation and every event accessor. A .NET Mutex belongs to the
        /// thread that holds it and may be re-entered, so each wait must be matched by its own
        /// release on that same thread.
        /// </summary>
        private Mutex m_AccessMutex;
        private ManualResetEvent m_WindowCreatedEvent;
        private Thread m_EventThread;
        /// <summary>
        /// The window handle is passed to DPSetUserMsg as the target for event messages and is
        /// posted to in ExitClass to end the event thread.
        /// </summary>
        private IntPtr m_hWndMessage;
        /// <summary>
        /// Bit mask of enabled event kinds: 1 for the DP event, 2 for the cycle event and 4 for the
        /// DPE event.
        /// </summary>
        private int m_EnabledMsgEvents;
        private DDPEventDP m_MDPEventDP;
        private DDPEventDPCycle m_MDPEventDPCycle;
        private DDPEventDPE m_MDPEventDPE;

        public MProfDp([In] string DllName, [In] string InitString)
        {
            // All setup is done by InitClass, which receives both strings as they were passed in.
            InitClass(DllName, InitString);
        }

        private void DestroyClass()
        {
            this.ExitClass();
        }

        [return: MarshalAs(UnmanagedType.U1)]
        private bool ExitClass()
        {
            // Set before anything else so that event deliveries arriving during shutdown skip
            // their handlers.
            m_bTerminating = true;

            AcquireMutex();
            // The native shutdown runs under the mutex, so it cannot overlap an MDP* call made
            // from another thread.
            MainModul.DPExit();
            ReleaseMutex();

            if (m_EventThread != null)
            {
                if (m_hWndMessage != IntPtr.Zero)
                {
                    // Tell the application to terminate its message thread
                    MainModul.PostMessageA(m_hWndMessage.ToPointer(), 2u, 0u, 0);
                }

                // Blocks until the event thread returns. The post above is what lets that thread
                // leave its loop; without a window handle nothing is posted before the join.
                m_EventThread.Join();
                m_EventThread = null;
            }
            // Clears the static instance reference, which every instance shares.
            m_pMProfDp = null;
            return true;
        }


        private void AcquireMutex()
        {
            // Waits at most 1000 ms. On timeout it throws without holding the mutex, so the caller
            // must not call ReleaseMutex on that path.
            if (!m_AccessMutex.WaitOne(1000, false))
                throw new CMProfDpException((int)MDpResult.MDP_CALLED_TWICE);
        }
        private void ReleaseMutex()
        {
            m_AccessMutex.ReleaseMutex();
        }

        /// <summary>
        /// Does nothing when the low 16 bits are zero. Otherwise it releases the mutex, tears down
        /// through ExitClass if the constructor is still running, and throws. Callers must
        /// therefore hold the mutex when they call it, and must not release it again after a throw.
        /// </summary>
        private void ThrowMProfDpException([In] int ErrorCode)
        {
            if ((ErrorCode & 0xFFFF) != 0)
            {
                ReleaseMutex();
                if (m_bInitializing)
                {
                    ExitClass();
                }
                throw new CMProfDpException(ErrorCode);
            }
        }

        /// <summary>
        /// Copies a string into a caller-supplied null-terminated byte buffer. Buffer must hold
        /// BufferLength bytes, and BufferLength must be at least one.
        /// </summary>
        private sbyte* ManagedString2LPCSTR([In] string s, [In] sbyte* Buffer, [In] int BufferLength)
        {
            *Buffer = 0;
            if (s == null)
            {
                return Buffer;
            }
            char[] chars = s.ToCharArray();
            // Leaves room for the terminator. For "ABCDEF" with BufferLength 4, count is 3 and the
            // buffer ends up as "ABC" followed by 0.
            int count = ((chars.Length >= BufferLength - 1) ? (BufferLength - 1) : chars.Length);
            for (int i = 0; i < count; i++)
            {
                // Each char is cut to its low 8 bits; characters outside that range do not survive
                // the copy.
                Buffer[i] = (sbyte)chars[i];
            }
            Buffer[count] = 0;
            return Buffer;
        }

        /// <summary>
        /// The handler list is copied while the mutex is held and invoked after it is released.
        /// Handlers therefore run without the mutex, and other threads are not held up for as long
        /// as the handlers take.
        /// </summary>
        internal void SetDPEventDP()
        {
            DDPEventDP dDPEventDP = null;
            if (!m_bTerminating)
            {
                AcquireMutex();
                dDPEventDP = m_MDPEventDP;
                ReleaseMutex();
                if (dDPEventDP != null)
                {
                    dDPEventDP();
                }
            }
        }

        /// <summary>
        /// Same snapshot-then-invoke pattern as SetDPEventDP, for the cycle event.
        /// </summary>
        internal void SetDPEventDPCycle()
        {
            DDPEventDPCycle dDPEventDPCycle = null;
            if (!m_bTerminating)
            {
                AcquireMutex();
                dDPEventDPCycle = m_MDPEventDPCycle;
                ReleaseMutex();
                if (dDPEventDPCycle != null)
                {
                    dDPEventDPCycle();
                }
            }
        }

        /// <summary>
        /// Same snapshot-then-invoke pattern as SetDPEventDP, for the DPE event.
        /// </summary>
        internal void SetDPEventDPE()
        {
            DDPEventDPE dDPEventDPE = null;
            if (!m_bTerminating)
            {
                AcquireMutex();
                dDPEventDPE = m_MDPEventDPE;
                ReleaseMutex();
                if (dDPEventDPE != null)
                {
                    dDPEventDPE();
                }
            }
        }

        /// <summary>
        /// Reads the native block by fixed byte offsets. Bytes 0–2 are flags and a length, there is
        /// an int at 4, seven parameter bytes at 8, and each variable area is a count byte followed
        /// by its data. An array is kept when its length already matches, so repeated calls
        /// overwrite it in place; otherwise it is replaced, and callers holding the old array keep
        /// stale contents.
        /// </summary>
        private unsafe void DpData2MDpData(ProfDpClassPrivate.DP_DATA* pDpDataInt, MDpData pDpData)
        {
            int i;
            byte* pData = (byte*)pDpDataInt;
            pDpData.m_DPV1_Supported = *pData != 0;
            pDpData.m_Max_Channel_Data_Length = *(pData + 1);
            pDpData.m_Extra_Alarm_SAP = *(pData + 2) != 0;
            pDpData.m_C1_Response_Timeout = *(int*)(pData + 4);
            if (pDpData.m_NormParameters == null || pDpData.m_NormParameters.Length != 7)
            {
                pDpData.m_NormParameters = new byte[7];
            }
            int num = pDpData.m_NormParameters.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_NormParameters[i] = *(pData + 8 + i);
            }
            // The count byte at offset 15 sizes the user parameters. If it is 3, bytes 16, 17 and
            // 18 are copied.
            if (pDpData.m_UserParameters == null || pDpData.m_UserParameters.Length != *(pData + 15))
            {
                pDpData.m_UserParameters = new byte[*(pData + 15)];
            }
            num = pDpData.m_UserParameters.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_UserParameters[i] = *(pData + 16 + i);
            }
            // Configuration: count at 264, data from 265.
            if (pDpData.m_Configuration == null || pDpData.m_Configuration.Length != *(pData + 264))
            {
                pDpData.m_Configuration = new byte[*(pData + 264)];
            }
            num = pDpData.m_Configuration.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_Configuration[i] = *(pData + 265 + i);
            }
            // Output data: count at 521, data from 522.
            if (pDpData.m_OutputData == null || pDpData.m_OutputData.Length != *(pData + 521))
            {
                pDpData.m_OutputData = new byte[*(pData + 521)];
            }
            num = pDpData.m_OutputData.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_OutputData[i] = *(pData + 522 + i);
            }
            // Input data: count at 922, data from 923.
            if (pDpData.m_InputData == null || pDpData.m_InputData.Length != *(pData + 922))
            {
                pDpData.m_InputData = new byte[*(pData + 922)];
            }
            num = pDpData.m_InputData.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_InputData[i] = *(pData + 923 + i);
            }
            // The norm diagnosis always has six bytes, at offsets 1179 to 1184.
            if (pDpData.m_NormDiagnosis == null || pDpData.m_NormDiagnosis.Length != 6)
            {
                pDpData.m_NormDiagnosis = new byte[6];
            }
            num = pDpData.m_NormDiagnosis.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_NormDiagnosis[i] = *(pData + 1179 + i);
            }
            // User diagnosis: count at 1185, data from 1186.
            if (pDpData.m_UserDiagnosis == null || pDpData.m_UserDiagnosis.Length != *(pData + 1185))
            {
                pDpData.m_UserDiagnosis = new byte[*(pData + 1185)];
            }
            num = pDpData.m_UserDiagnosis.Length;
            for (i = 0; i < num; i++)
            {
                pDpData.m_UserDiagnosis[i] = *(pData + 1186 + i);
            }
            // The three status flags are 32-bit ints at 1444, 1448 and 1452; any nonzero value
            // reads as true.
            pDpData.m_Communicate = *(int*)(pData + 1444) != 0;
            pDpData.m_Operate = *(int*)(pData + 1448) != 0;
            pDpData.m_NewDiag = *(int*)(pData + 1452) != 0;
        }

        /// <summary>
        /// Starts an identify request and returns only its ID. With NoRetry set, 1 is passed to the
        /// native call, otherwise 0.
        /// </summary>
        public unsafe void MDPIdentifySlave([In] byte SlvAddr, [In] [MarshalAs(UnmanagedType.U1)] bool NoRetry, out short ID)
        {
            AcquireMutex();
            uint udword = MainModul.DPIdentifySlave(SlvAddr, 0, NoRetry ? 1 : 0);

            // A low word of 0 is turned into MDP_GENERIC_ERROR and thrown. Only MDP_INCOMPLETE
            // (20) passes both checks.
            if ((udword & 0xFFFF) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            if ((udword & 0xFFFF) != (uint)MDpResult.MDP_INCOMPLETE)
            {
                // Reached only with a nonzero low word, so the whole word is thrown and its low 16
                // bits become the exception's code.
                ThrowMProfDpException((int)udword);
            }

            // The ID is the high word. For 0x00070014 the low word is 20 (MDP_INCOMPLETE) and ID
            // becomes 7.
            ID = (short)(udword >> 16 & 0xFFFF);
            ReleaseMutex();
        }

        /// <summary>
        /// Same request pattern as MDPIdentifySlave: the call succeeds only when the low word is
        /// MDP_INCOMPLETE, and ID is the high word.
        /// </summary>
        public void MDPChangeAddress([In] byte OldAddr, [In] byte NewAddr, out short ID)
        {
            AcquireMutex();
            uint udword = MainModul.DPChangeAddress(OldAddr, NewAddr);
            if ((udword & 0xFFFF) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            if ((udword & 0xFFFF) != (uint)MDpResult.MDP_INCOMPLETE)
            {
                ThrowMProfDpException((int)udword);
            }
            ID = (short)(udword >> 16 & 0xFFFF);
            ReleaseMutex();
        }

        /// <summary>
        /// Same request pattern: the call succeeds only when the low word is MDP_INCOMPLETE, and ID
        /// is the high word.
        /// </summary>
        public unsafe void MDPGetCfg([In] byte SlvAddr, out short ID)
        {
            AcquireMutex();
            uint udword = MainModul.DPGetCfg(SlvAddr, 0, 0);
            if ((udword & 0xFFFF) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            if ((udword & 0xFFFF) != (uint)MDpResult.MDP_INCOMPLETE)
            {
                ThrowMProfDpException((int)udword);
            }
            ID = (short)(udword >> 16 & 0xFFFF);
            ReleaseMutex();
        }
        public void MDPCloseSlave([In] byte SlvAddr, out short ID)
        {
            AcquireMutex();
            // Addresses at or beyond the list length are rejected with MDP_ILL_ADDRESS before any
            // native call is made.
            if (SlvAddr >= m_DpDataList.Length)
            {
                ThrowMProfDpException((int)MDpResult.MDP_ILL_ADDRESS);
            }
            // The cached entry is cleared before the native call, so it stays null even if that
            // call then throws.
            m_DpDataList[SlvAddr] = null;
            uint udword = MainModul.DPCloseSlave(SlvAddr);
            if ((udword & 0xFFFF) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            if ((udword & 0xFFFF) != (uint)MDpResult.MDP_INCOMPLETE)
            {
                ThrowMProfDpException((int)udword);
            }
            ID = (short)(udword >> 16 & 0xFFFF);
            ReleaseMutex();
        }

        /// <summary>
        /// Unlike the request methods, this call succeeds only when the low word is 0.
        /// </summary>
        public void MDPEDestroyConnection([In] int CRef)
        {
            AcquireMutex();
            uint udword = MainModul.DPEDestroyConnection((uint)CRef);
            if ((udword & 0xFFFF) != 0)
            {
                ThrowMProfDpException((int)udword);
            }
            ReleaseMutex();
        }

        /// <summary>
        /// Reads m_CRef from the int at offset 0 and the three error bytes from offsets 4, 5 and 6.
        /// It takes no mutex, so the caller must keep the block valid while it reads.
        /// </summary>
        private unsafe void MDPESetNegConf(MDpeRespConfNegBase pRespConfNegBase, ProfDpClassPrivate.DPE_CONF_NEG_DATA* pConfNegData)
        {
            byte* pData = (byte*)pConfNegData;
            pRespConfNegBase.m_CRef = *(int*)pData;
            pRespConfNegBase.m_ErrorDecode = *(pData + 4);
            pRespConfNegBase.m_ErrorCode1 = *(pData + 5);
            pRespConfNegBase.m_ErrorCode2 = *(pData + 6);
        }

        public void MDPSetFDLReceiveTimeout([In] int Timeout)
        {
            AcquireMutex();
            // Here a return of 0 is the failure case, reported as MDP_GENERIC_ERROR.
            if (MainModul.DPSetFDLReceiveTimeout((uint)Timeout) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            ReleaseMutex();
        }

        public unsafe void MDPCheckConvFeature([In] byte Feature)
        {
            AcquireMutex();
            // The feature is treated as unavailable when the call returns 0, and that is thrown as
            // MDP_GENERIC_ERROR.
            if (MainModul.WhichConvFeature(Feature, 0) == 0)
            {
                ThrowMProfDpException((int)MDpResult.MDP_GENERIC_ERROR);
            }
            ReleaseMutex();
        }

        public unsafe void MDPEnableDPEvent([In] [MarshalAs(UnmanagedType.U1)] bool Enable)
        {
            AcquireMutex();
            // Sets or clears bit 1; -2 is every bit except bit 1. The field changes before the
            // native call, so after an exception it still holds the new mask.
            m_EnabledMsgEvents = (Enable ? (m_EnabledMsgEvents | 1) : (m_EnabledMsgEvents & -2));
            // The whole mask is registered every time, together with the window handle, so one
            // call sets all three event kinds at once.
            int num = (int)MainModul.DPSetUserMsg(m_hWndMessage.ToPointer(), 0u, 1025u, (uint)m_EnabledMsgEvents);
            if ((num & 0xFFFF) != 0)
            {
                ThrowMProfDpException(num);
            }
            ReleaseMutex();
        }

        public unsafe void MDPEnableDPCycleEvent([In] [MarshalAs(UnmanagedType.U1)] bool Enable)
        {
            AcquireMutex();
            // Bit 2. For example, a mask of 3 with Enable false gives 3 & -3 = 1.
            m_EnabledMsgEvents = (Enable ? (m_EnabledMsgEvents | 2) : (m_EnabledMsgEvents & -3));
            int num = (int)MainModul.DPSetUserMsg(m_hWndMessage.ToPointer(), 0u, 1025u, (uint)m_EnabledMsgEvents);
            if ((num & 0xFFFF) != 0)
            {
                ThrowMProfDpException(num);
            }
            ReleaseMutex();
        }

        public unsafe void MDPEnableDPEEvent([In] [MarshalAs(UnmanagedType.U1)] bool Enable)
        {
            AcquireMutex();
            // Bit 4; -5 clears only that bit.
            m_EnabledMsgEvents = (Enable ? (m_EnabledMsgEvents | 4) : (m_EnabledMsgEvents & -5));
            int num = (int)MainModul.DPSetUserMsg(m_hWndMessage.ToPointer(), 0u, 1025u, (uint)m_EnabledMsgEvents);
            if ((num & 0xFFFF) != 0)
            {
                ThrowMProfDpException(num);
            }
            ReleaseMutex();
        }

        /// <summary>
        /// Invokes the handlers directly, without the mutex or the m_bTerminating check that
        /// SetDPEventDP applies.
        /// </summary>
        [SpecialName]
        public void raise_MDPEventDP()
        {
            m_MDPEventDP?.Invoke();
        }

        [SpecialName]
        public void raise_MDPEventDPCycle()
        {
            m_MDPEventDPCycle?.Invoke();
        }


        [SpecialName]
        public void raise_MDPEventDPE()
        {
            m_MDPEventDPE?.Invoke();
        }

        /// <summary>
        /// Teardown happens only when disposing is true; a call with false does nothing.
        /// </summary>
        protected virtual void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing)
        {
            if (disposing)
            {
                DestroyClass();
            }
        }

        public void Dispose()
        {
            Dispose(true);
            // Tells the garbage collector not to run a finaliser for an object that Dispose has
            // already torn down.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Static, so it is one reference shared by all instances. ExitClass sets it back to null.
        /// </summary>
        internal unsafe static MProfDp m_pMProfDp = null;

        /// <summary>
        /// Static flag shared by every instance of the class.
        /// </summary>
        private static bool m_bWndClassReg = false;
    }
}
