' Maps a sensor's configuration, linearity table and status registers onto typed .NET properties,
' with every access going through USB.Param_RW. Each property takes a USB handle plus a register
' address, sends a Command code with the fourth argument fixed at 1000, and keeps no state of its
' own. Getters return a fixed fallback (mostly 0, sometimes the range floor) when Param_RW returns
' False, and some clamp the reply into a range. Setters either forward the value or silently drop
' it when it is out of range. The outer Common properties pack and unpack whole registers
' (General, STD_DO_REG, OutSpec, SysError) into Boolean and Byte field structures using the mask
' constants.
Imports System.Runtime.InteropServices

Namespace LiSP
''' <summary>
''' Holds only constants, enums, structures and Shared properties, so there is nothing to construct;
''' every call names the USB handle it talks through.
''' </summary>
Public Class Common

#Region "Comm Definitions"

    ''' <summary>
    ''' Each value is the command code handed to Param_RW. The gaps (8–9, 13–19) have no member, so
    ''' casting those numbers gives an unnamed Command.
    ''' </summary>
    Public Enum Command
        UCNF_READ = 0
        UCNF_WRITE = 1
        FCNF_READ = 2
        FCNF_WRITE = 3
        [STORE] = 4
        [LOAD] = 5
        STATUS_READ = 6
        RESET = 7
        VERSION_READ = 10
        PVERSION = 11
        PCODE = 12
        LBASE_READ = 20
        LBASE_WRITE = 21
        LCOMP_READ = 22
        LCOMP_WRITE = 23
        LCOMP_WRITE_COPY = 24

        [NAK] = 254         'for internal use
        [PING] = 255        'for internal use
    End Enum

    Public Enum CommErr
        COMM_SUCCESS = 0
        COMM_TIMEOUT = 1
        COMM_CKSM_ERR = 2
        COMM_LOOPBACK = 3
    End Enum

    Public Enum ProductType
        Undefined = 0
        GYHC2 = 1
        GYSE2 = 2
        GYKS2 = 3
        GYcPT = 4
        GYDCS1 = 5
    End Enum

    ''' <summary>
    ''' With sequential layout and Pack 4, the four bytes fill offsets 0 to 3 and Data lands at
    ''' offset 4, giving an 8-byte structure; Dummy keeps Data aligned at 4.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Friend Structure CommFrame
        Dim Checksum As Byte
        Dim ID As Byte
        Dim Adr As Byte
        Dim Dummy As Byte   'in place of Reserved byte in the PIC_sensor structure
        Dim Data As Int32
    End Structure

    Public Const VERSION As Integer = 21   '9th of Dec 2015
    Public Const HOST As Integer = 85   'PC
    Public Const TGT As Integer = 127  'formerly SB_PIC board, equipped with a PIC18f2580


#End Region

#Region "Common Lin-Tab Class"

    ''' <summary>
    ''' Linearity table access. Base and compensation entries are addressed directly by index, with
    ''' no offset and no range check here, so the valid index range is whatever the device accepts.
    ''' </summary>
    Public Structure Lin_tab

        Public Shared WriteOnly Property LIN_BASE(ByVal husb As USB, ByVal index As Integer) As Integer
            Set(value As Integer)
                ' The Boolean result of Param_RW is not checked, so the caller gets no signal that
                ' a write failed.
                husb.Param_RW(Command.LBASE_WRITE, 0 + index, value, 1000)
            End Set
        End Property

        Public Shared WriteOnly Property LIN_COMP(ByVal husb As USB, ByVal index As Integer) As Integer
            Set(value As Integer)
                husb.Param_RW(Command.LCOMP_WRITE, 0 + index, value, 1000)
            End Set
        End Property

        Public Shared WriteOnly Property LIN_COMP_COPY(ByVal husb As USB, ByVal index As Integer) As Integer
            Set(value As Integer)
                ' Uses its own command code and has no matching read property, so the result can
                ' only be checked through LIN_COMP_READ if the device copies into that table.
                husb.Param_RW(Command.LCOMP_WRITE_COPY, 0 + index, value, 1000)
            End Set
        End Property

        Public Shared ReadOnly Property LIN_BASE_READ(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                ' A failed read returns 0, which is indistinguishable from a stored 0.
                If husb.Param_RW(Command.LBASE_READ, 0 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property

        Public Shared ReadOnly Property LIN_COMP_READ(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.LCOMP_READ, 0 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property
    End Structure
#End Region

#Region "Common Configuration Reg Class"

    ''' <summary>
    ''' User register map: aZero 0–1, aFull 2–3, General 4, ZeroOut 5, FullOut 6, STD_DO_REG 7,
    ''' Velocity 8–9, Preset 10, ZeroGY 11, FullGY 12, Sampling 13, SerialNo 14, Pitch 15, addPitch
    ''' 16, addsto 17.
    ''' </summary>
    Public Structure UserConfig
        ''' <summary>
        ''' The index is added to the base address without bounds checking; only 0 and 1 stay inside
        ''' this field, since index 2 reaches address 2, which is aFull(0).
        ''' </summary>
        Public Shared Property aZero(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 0 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 0 + index, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Base address 2 with index 0 or 1; index 2 would land on General at address 4.
        ''' </summary>
        Public Shared Property aFull(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 2 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 2 + index, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Raw General word; User_General_Reg_Config decodes and encodes it bit by bit with the
        ''' *_MASK constants.
        ''' </summary>
        Public Shared Property General(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 4, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 4, Value, 1000)
            End Set
        End Property

        Public Shared Property ZeroOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 5, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 5, Value, 1000)
            End Set
        End Property

        Public Shared Property FullOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 6, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 6, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Raw digital output word; User_Standard_DO_Config splits it into the Std_DO_Config
        ''' fields.
        ''' </summary>
        Public Shared Property STD_DO_REG(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 7, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 7, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Velocity is never reported below 1: a failed read returns 1, and a reply of 0 or less is
        ''' raised to 1.
        ''' </summary>
        Public Shared Property Velocity(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                ' Starts at 1 rather than 0 so the fallback matches the floor used by the clamp
                ' below.
                Dim reply As Integer = 1
                If husb.Param_RW(Command.UCNF_READ, 8 + index, reply, 1000) Then
                    If reply < 1 Then reply = 1
                    Return reply
                Else
                    Return 1
                End If
            End Get
            Set(ByVal Value As Integer)
                ' Values below 1 are dropped without any write, so setting 0 leaves the register
                ' unchanged.
                If Value < 1 Then Exit Property
                husb.Param_RW(Command.UCNF_WRITE, 8 + index, Value, 1000)
            End Set
        End Property

        Public Shared Property Preset(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 10, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 10, Value, 1000)
            End Set
        End Property

        Public Shared Property ZeroGY(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 11, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 11, Value, 1000)
            End Set
        End Property

        Public Shared Property FullGY(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 12, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 12, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' The range −2 to 8 matches the SamplingRate enum, from Smp4kHz = −2 to Smp8Hz = 8. A
        ''' reply of 12 reads back as 8; a failed read gives −2, the same as a stored Smp4kHz.
        ''' </summary>
        Public Shared Property Sampling(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = -2
                If husb.Param_RW(Command.UCNF_READ, 13, reply, 1000) Then
                    If reply < -2 Then reply = -2
                    If reply > 8 Then reply = 8
                    Return reply
                Else
                    Return -2
                End If
            End Get
            Set(ByVal Value As Integer)
                ' Out-of-range values are ignored rather than clamped, so writing 9 does nothing.
                ' The non-short-circuit And is harmless here because both operands are plain
                ' comparisons.
                If Value >= -2 And Value <= 8 Then
                    husb.Param_RW(Command.UCNF_WRITE, 13, Value, 1000)
                End If
            End Set
        End Property

        Public Shared Property SerialNo(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 14, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 14, Value, 1000)
            End Set
        End Property

        Public Shared Property Pitch(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 15, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 15, Value, 1000)
            End Set
        End Property

        Public Shared Property addPitch(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 16, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 16, Value, 1000)
            End Set
        End Property

        Public Shared Property addsto(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.UCNF_READ, 17, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.UCNF_WRITE, 17, Value, 1000)
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Factory register map: SerialNo 0, Sampling 1, ZeroOut 2, FullOut 3, ZeroGY 4, FullGY 5,
    ''' STD_DO_REG 6, aZero 7–8, aFull 9–10, Velocity 11–12, OutputFunction 13–14, MagnetNum 15,
    ''' AnalogAVG 16–17, OutSpec 18, Mask 19, General 20, Extra 21–24, Pitch 25, addPitch 26, addsto
    ''' 27.
    ''' </summary>
    Public Structure FactoryConfig
        Public Shared Property SerialNo(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 0, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 0, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Same clamp and drop rules as UserConfig.Sampling, but at factory address 1.
        ''' </summary>
        Public Shared Property Sampling(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = -2
                If husb.Param_RW(Command.FCNF_READ, 1, reply, 1000) Then
                    If reply < -2 Then reply = -2
                    If reply > 8 Then reply = 8
                    Return reply
                Else
                    Return -2
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value >= -2 And Value <= 8 Then
                    husb.Param_RW(Command.FCNF_WRITE, 1, Value, 1000)
                End If
            End Set
        End Property

        Public Shared Property ZeroOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 2, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 2, Value, 1000)
            End Set
        End Property

        Public Shared Property FullOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 3, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 3, Value, 1000)
            End Set
        End Property

        Public Shared Property ZeroGY(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 4, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 4, Value, 1000)
            End Set
        End Property

        Public Shared Property FullGY(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 5, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 5, Value, 1000)
            End Set
        End Property

        Public Shared Property STD_DO_REG(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 6, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 6, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Base 7 with index 0 or 1; index 2 would reach address 9, which is aFull(0).
        ''' </summary>
        Public Shared Property aZero(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 7 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 7 + index, Value, 1000)
            End Set
        End Property

        Public Shared Property aFull(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 9 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 9 + index, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Same floor-of-1 rule as UserConfig.Velocity, at factory addresses 11 and 12.
        ''' </summary>
        Public Shared Property Velocity(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 1
                If husb.Param_RW(Command.FCNF_READ, 11 + index, reply, 1000) Then
                    If reply < 1 Then reply = 1
                    Return reply
                Else
                    Return 1
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value < 1 Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 11 + index, Value, 1000)
            End Set
        End Property

        Public Shared Property OutputFunction(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                ' Replies are clamped to 0 to 11 (MultiMagnet). The setter below drops values
                ' outside that range without writing.
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 13 + index, reply, 1000) Then
                    If reply < 0 Then reply = 0
                    If reply > OutputFunctionList.MultiMagnet Then reply = OutputFunctionList.MultiMagnet
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                ' OutputFunctionList numbers members from 0, so Crane (12) through oft_cos (18)
                ' are rejected here and never reach the device.
                If Value < 0 Then Exit Property
                If Value > OutputFunctionList.MultiMagnet Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 13 + index, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Reads are clamped to 1–3 and a failed read reports 1. Writes outside 1–3 are dropped, so
        ''' 0 or 4 leaves the register as it was.
        ''' </summary>
        Public Shared Property MagnetNum(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 1
                If husb.Param_RW(Command.FCNF_READ, 15, reply, 1000) Then
                    If reply < 1 Then reply = 1
                    If reply > 3 Then reply = 3
                    Return reply
                Else
                    Return 1
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value < 1 Then Exit Property
                If Value > 3 Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 15, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Base 16 with index 0 or 1; index 2 would hit OutSpec at 18. Reads clamp into 0–5, and
        ''' writes outside 0–5 are skipped.
        ''' </summary>
        Public Shared Property AnalogAVG(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 16 + index, reply, 1000) Then
                    If reply < 0 Then reply = 0
                    If reply > 5 Then reply = 5
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value < 0 Then Exit Property
                If Value > 5 Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 16 + index, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Raw output-mode word. Common.OutSpec reads only its low four bits as OutputMode flags,
        ''' although this clamp lets values up to &amp;H40 through.
        ''' </summary>
        Public Shared Property OutSpec(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 18, reply, 1000) Then
                    If reply < 0 Then reply = 0
                    If reply > &H40 Then reply = &H40
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value < 0 Then Exit Property
                If Value > &H40 Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 18, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Reads are held to 1–400 and a failed read gives 1; writes outside 1–400 are discarded.
        ''' </summary>
        Public Shared Property Mask(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 1
                If husb.Param_RW(Command.FCNF_READ, 19, reply, 1000) Then
                    If reply < 1 Then reply = 1
                    If reply > 400 Then reply = 400
                    Return reply
                Else
                    Return 1
                End If
            End Get
            Set(ByVal Value As Integer)
                If Value < 1 Then Exit Property
                If Value > 400 Then Exit Property
                husb.Param_RW(Command.FCNF_WRITE, 19, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' Raw factory General word; Factory_General_Reg_Config decodes and encodes it.
        ''' </summary>
        Public Shared Property General(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 20, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 20, Value, 1000)
            End Set
        End Property

        ''' <summary>
        ''' The address is VERSION (21) plus index, so Extra(0) is address 21 and Extra(3) is 24,
        ''' just below Pitch at 25. Changing VERSION moves these addresses.
        ''' </summary>
        Public Shared Property Extra(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, VERSION + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, VERSION + index, Value, 1000)
            End Set
        End Property

        Public Shared Property Pitch(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 25, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 25, Value, 1000)
            End Set
        End Property

        Public Shared Property addPitch(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 26, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 26, Value, 1000)
            End Set
        End Property

        Public Shared Property addsto(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.FCNF_READ, 27, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
            Set(ByVal Value As Integer)
                husb.Param_RW(Command.FCNF_WRITE, 27, Value, 1000)
            End Set
        End Property
    End Structure
#End Region

#Region "Common Status"

    ''' <summary>
    ''' Read-only live values from the STATUS_READ command. The map is sample 0–2, DigitalOut 3,
    ''' AnalogOut 4–5, SysError 6, DigitalVelOut 7.
    ''' </summary>
    Public Structure Status
        ''' <summary>
        ''' Index 0 to 2 fits before DigitalOut at address 3.
        ''' </summary>
        Public Shared ReadOnly Property sample(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.STATUS_READ, 0 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property

        Public Shared ReadOnly Property DigitalOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.STATUS_READ, 3, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property

        Public Shared ReadOnly Property AnalogOut(ByVal husb As USB, ByVal index As Integer) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.STATUS_READ, 4 + index, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' The same raw word is decoded two ways, by SysError2 and by SysStatusXVR, which give the
        ''' bits different meanings.
        ''' </summary>
        Public Shared ReadOnly Property SysError(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.STATUS_READ, 6, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property
        Public Shared ReadOnly Property DigitalVelOut(ByVal husb As USB) As Integer
            Get
                Dim reply As Integer = 0
                If husb.Param_RW(Command.STATUS_READ, 7, reply, 1000) Then
                    Return reply
                Else
                    Return 0
                End If
            End Get
        End Property

    End Structure
#End Region

#Region "Common Sys Verison"

    ''' <summary>
    ''' The trailing numbers line up with the first five General_Reg masks below, from
    ''' NC_Disable_MASK (&amp;H1, bit 0) to EnableLinearity_MASK (&amp;H10, bit 4).
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Friend Structure GeneralReg
        Dim DisableNC As Boolean    '0
        Dim ZeroOutonError As Boolean   '1
        Dim AlarmPolarity As Boolean    '2
        Dim IgnoreAutoCal As Boolean    '3
        Dim EnableLinearity As Boolean      '4
    End Structure

    Public Enum Resolution
        R100um = 0
        R50um = 1
        R12_5um = 2
        R10um = 3
        R6_25um = 4
        R5um = 5
        R2um = 6
        R1um = 7
    End Enum

    Public Enum Direction

        Forward = 0
        Backward = 1
    End Enum

    ''' <summary>
    ''' The −2 to 8 range here is the same range the Sampling getters clamp to and the setters
    ''' accept.
    ''' </summary>
    Public Enum SamplingRate
        Smp4kHz = -2
        Smp3kHz = -1
        Smp2kHz = 0
        Smp1kHz = 1
        Smp500Hz = 2
        Smp250Hz = 3
        Smp125Hz = 4
        Smp62Hz = 5
        Smp30Hz = 6
        Smp15Hz = 7
        Smp8Hz = 8
    End Enum

    Public Enum LogicPolarity
        Negative = 0
        Positive = 1
    End Enum
    ''' <summary>
    ''' Single-bit flags that can be combined; the Common.OutSpec property tests each one against
    ''' the OutSpec register.
    ''' </summary>
    Public Enum OutputMode
        Analog = &H1
        Digital = &H2
        Profibus = &H4
        Uart = &H8
    End Enum
    Public Enum RotaryCode
        NoSet = 0
        NullSet0 = 1
        FullSet0 = 2
        NullSet1 = 3
        FullSet1 = 4
        AlarmSet = 5
        DigitalCode = 6
        DigitalPolarity = 7
        Direction_UD = 8
        Freset = 9
    End Enum
#End Region

    Public Enum Coding
        Binary = 0
        Gray = 1
        BCD = 2
    End Enum

#Region "New sys"
    ''' <summary>
    ''' Each mask marks the lowest bit of a field in the STD_DO_REG word. The Std_DO properties
    ''' divide by it (to shift down) and multiply by it (to shift up), and the width is applied
    ''' separately with And &amp;H1, &amp;H3 or &amp;H7.
    ''' </summary>
    Private Const DD_Code_MASK As Integer = &H1
    Private Const ENC_Enable_MASK As Integer = &H2
    Private Const SSI_Enable_MASK As Integer = &H4


    Private Const DD_Polarity_MASK As Integer = &H8
    Private Const SSI_Sync_MASK As Integer = &H10
    Private Const Quad_Freq_MASK As Integer = &H20


    Private Const DD_Func_MASK As Integer = &H80
    Private Const Resolution_MASK As Integer = &H100


    Private Const Alarm_MASK As Integer = &H800
    Private Const Low_Freq_MASK As Integer = &H1000
    Private Const ToggleAlarm_MASK As Integer = &H2000
    Private Const InitAbsOut_MASK As Integer = &H4000
    Private Const SSIBitSel_MASK As Integer = &H8000


    Private Const ExaParity_MASK As Integer = &H20000
    Private Const ErrorBit_MASK As Integer = &H80000

    ''' <summary>
    ''' Values 0 to 2 fit the two-bit Exa_Parity field taken from bits &amp;H20000 and &amp;H40000.
    ''' </summary>
    Public Enum Exa_Parity
        Non = 0
        odd_number = 1
        even_number = 2
    End Enum


    ''' <summary>
    ''' One byte per field of the STD_DO_REG word. Quad_Freq, SSIBitSel and Exa_Parity hold 0–3,
    ''' Resolution holds 0–7, and the rest hold 0 or 1.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Public Structure Std_DO_Config
        Dim DD_Code As Byte
        Dim ENC_Enable As Byte
        Dim SSI_Enable As Byte
        Dim DD_Polarity As Byte
        Dim SSI_Sync As Byte
        Dim Quad_Freq As Byte
        Dim DD_Func As Byte
        Dim Resolution As Byte
        Dim Alarm As Byte
        Dim Low_Freq As Byte
        Dim ToggleAlarm As Byte
        Dim InitAbsOut As Byte
        Dim SSIBitSel As Byte
        Dim Exa_Parity As Byte
        Dim Error_Bit As Byte


    End Structure

    ''' <summary>
    ''' Members are numbered implicitly from 0, so Magnet1Position is 0, MultiMagnet is 11 and
    ''' oft_cos is 18.
    ''' </summary>
    Public Enum OutputFunctionList
        Magnet1Position
        Magnet1Velocity
        Magnet1AbsVelocity
        Magnet2Position
        Magnet2Velocity
        Magnet2AbsVelocity
        RelativePosition
        RelativeVelocity
        RelativeAbsVelocity
        DoubleMagnet
        Magnet1Acc
        MultiMagnet
        Crane
        Crane2
        oft_sin
        thk_sin
        thk_cos
        oft_tan
        oft_cos
    End Enum

    ''' <summary>
    ''' Converts between the factory OutSpec register and four Booleans, one per OutputMode flag.
    ''' </summary>
    Public Shared Property OutSpec(ByVal usb As LiSP.USB) As LiSP.Common.Str_OutSpec
        Get
            Dim _reply As Integer = Common.FactoryConfig.OutSpec(usb)
            Dim _OutSpec As Str_OutSpec
            With _OutSpec
                ' Each flag is tested on its own; a reply of 9 (&H1 + &H8) gives Analog and UART
                ' True and the other two False.
                .Analog = (_reply And OutputMode.Analog) <> 0
                .Digital = (_reply And OutputMode.Digital) <> 0
                .Profibus = (_reply And OutputMode.Profibus) <> 0
                .UART = (_reply And OutputMode.Uart) <> 0
            End With
            Return _OutSpec
        End Get
        Set(value As LiSP.Common.Str_OutSpec)
            ' CInt(True) is −1, which has every bit set, so And with a flag yields the flag
            ' itself; False yields 0. Analog and UART True gives 1 + 8 = 9. Bits outside the four
            ' flags are always written as 0.
            Dim _Value As Integer = Nothing
            With value
                _Value += (CInt(.Analog) And OutputMode.Analog)
                _Value += (CInt(.Digital) And OutputMode.Digital)
                _Value += (CInt(.Profibus) And OutputMode.Profibus)
                _Value += (CInt(.UART) And OutputMode.Uart)
            End With
            Common.FactoryConfig.OutSpec(usb) = _Value
        End Set
    End Property

    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Public Structure Str_OutSpec
        Dim Analog As Boolean
        Dim Digital As Boolean
        Dim Profibus As Boolean
        Dim UART As Boolean
    End Structure

    ''' <summary>
    ''' Bit masks for the General register; each one selects a single bit, from bit 0 (&amp;H1) to
    ''' bit 10 (&amp;H400).
    ''' </summary>
    Private Const NC_Disable_MASK As Integer = &H1
    Private Const ZeroONError_MASK As Integer = &H2
    Private Const AlarmPolarity_MASK As Integer = &H4
    Private Const IgnoreAutoCal_MASK As Integer = &H8
    Private Const EnableLinearity_MASK As Integer = &H10
    Private Const VelretiaCheck_MASK As Integer = &H20
    Private Const ZerocheckH_MASK As Integer = &H40
    Private Const ZerocheckL_MASK As Integer = &H80
    Private Const iC_MCB_MASK As Integer = &H100
    Private Const MaxError_MASK As Integer = &H200
    Private Const TipMask_Mask As Integer = &H400

    ''' <summary>
    ''' One Boolean per General mask, in the same bit order as the masks.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Public Structure General_Reg
        Dim NC_Disable As Boolean
        Dim ZeroOnError As Boolean
        Dim AlarmPolarity As Boolean
        Dim IgnoreAutoCal As Boolean
        Dim EnableLinearity As Boolean
        Dim VelretiaCheck As Boolean
        Dim ZerocheckH As Boolean
        Dim ZerocheckL As Boolean
        Dim IC_MCB_chk As Boolean   'March 3, 2009
        Dim MaxError As Boolean
        Dim TipMask As Boolean
    End Structure

    ''' <summary>
    ''' Decodes the factory General word; CBool turns any non-zero masked result into True.
    ''' </summary>
    Public Shared Property Factory_General_Reg_Config(ByVal usb As USB) As General_Reg
        Get
            Dim _General_Reg As General_Reg
            Dim _Reply As Integer = Common.FactoryConfig.General(usb)
            With _General_Reg
                ' Example: a reply of &H212 sets ZeroOnError (&H2), EnableLinearity (&H10) and
                ' MaxError (&H200) and leaves every other field False.
                .NC_Disable = CBool(_Reply And NC_Disable_MASK)
                .ZeroOnError = CBool(_Reply And ZeroONError_MASK)
                .AlarmPolarity = CBool(_Reply And AlarmPolarity_MASK)
                .IgnoreAutoCal = CBool(_Reply And IgnoreAutoCal_MASK)
                .EnableLinearity = CBool(_Reply And EnableLinearity_MASK)
                .VelretiaCheck = CBool(_Reply And VelretiaCheck_MASK)
                .ZerocheckH = CBool(_Reply And ZerocheckH_MASK)
                .ZerocheckL = CBool(_Reply And ZerocheckL_MASK)
                .IC_MCB_chk = CBool(_Reply And iC_MCB_MASK)
                .MaxError = CBool(_Reply And MaxError_MASK)
                .TipMask = CBool(_Reply And TipMask_Mask)
            End With
            Return _General_Reg
        End Get
        Set(ByVal value As General_Reg)
            ' Rebuilds the whole word from the eleven fields and writes it, so bits above &H400 in
            ' the register are cleared by this setter.
            Dim _Reply As Integer = Nothing

            ' Adds 1 rather than multiplying by a mask, which gives the same result because
            ' NC_Disable_MASK is &H1.
            _Reply += IIf(value.NC_Disable = True, 1, 0)
            _Reply += IIf(value.ZeroOnError = True, 1, 0) * ZeroONError_MASK
            _Reply += IIf(value.AlarmPolarity = True, 1, 0) * AlarmPolarity_MASK
            _Reply += IIf(value.IgnoreAutoCal = True, 1, 0) * IgnoreAutoCal_MASK
            _Reply += IIf(value.EnableLinearity = True, 1, 0) * EnableLinearity_MASK
            _Reply += IIf(value.VelretiaCheck = True, 1, 0) * VelretiaCheck_MASK
            _Reply += IIf(value.ZerocheckH = True, 1, 0) * ZerocheckH_MASK
            _Reply += IIf(value.ZerocheckL = True, 1, 0) * ZerocheckL_MASK
            _Reply += IIf(value.IC_MCB_chk = True, 1, 0) * iC_MCB_MASK
            _Reply += IIf(value.MaxError = True, 1, 0) * MaxError_MASK
            _Reply += IIf(value.TipMask = True, 1, 0) * TipMask_Mask

            FactoryConfig.General(usb) = _Reply
        End Set
    End Property

    ''' <summary>
    ''' Same decoding and encoding as Factory_General_Reg_Config, but on the user General register
    ''' at address 4.
    ''' </summary>
    Public Shared Property User_General_Reg_Config(ByVal usb As USB) As General_Reg
        Get
            Dim _General_Reg As General_Reg
            Dim _Reply As Integer = Common.UserConfig.General(usb)
            With _General_Reg
                .NC_Disable = CBool(_Reply And NC_Disable_MASK)
                .ZeroOnError = CBool(_Reply And ZeroONError_MASK)
                .AlarmPolarity = CBool(_Reply And AlarmPolarity_MASK)
                .IgnoreAutoCal = CBool(_Reply And IgnoreAutoCal_MASK)
                .EnableLinearity = CBool(_Reply And EnableLinearity_MASK)
                .VelretiaCheck = CBool(_Reply And VelretiaCheck_MASK)
                .ZerocheckH = CBool(_Reply And ZerocheckH_MASK)
                .ZerocheckL = CBool(_Reply And ZerocheckL_MASK)
                .IC_MCB_chk = CBool(_Reply And iC_MCB_MASK)
                .MaxError = CBool(_Reply And MaxError_MASK)
                .TipMask = CBool(_Reply And TipMask_Mask)
            End With
            Return _General_Reg
        End Get
        Set(ByVal value As General_Reg)
            Dim _Reply As Integer = Nothing

            _Reply += IIf(value.NC_Disable = True, 1, 0)
            _Reply += IIf(value.ZeroOnError = True, 1, 0) * ZeroONError_MASK
            _Reply += IIf(value.AlarmPolarity = True, 1, 0) * AlarmPolarity_MASK
            _Reply += IIf(value.IgnoreAutoCal = True, 1, 0) * IgnoreAutoCal_MASK
            _Reply += IIf(value.EnableLinearity = True, 1, 0) * EnableLinearity_MASK
            _Reply += IIf(value.VelretiaCheck = True, 1, 0) * VelretiaCheck_MASK
            _Reply += IIf(value.ZerocheckH = True, 1, 0) * ZerocheckH_MASK
            _Reply += IIf(value.ZerocheckL = True, 1, 0) * ZerocheckL_MASK
            _Reply += IIf(value.IC_MCB_chk = True, 1, 0) * iC_MCB_MASK
            _Reply += IIf(value.MaxError = True, 1, 0) * MaxError_MASK
            _Reply += IIf(value.TipMask = True, 1, 0) * TipMask_Mask

            UserConfig.General(usb) = _Reply
        End Set
    End Property

    ''' <summary>
    ''' Unpacks and packs the factory STD_DO_REG word. Together the fields cover bits 0 through 19,
    ''' and the setter writes 0 to every bit above them.
    ''' </summary>
    Public Shared Property Factory_Standard_DO_Config(ByVal usb As USB) As Std_DO_Config
        Get
            Dim _Reply As Integer = Common.FactoryConfig.STD_DO_REG(usb)
            Dim _Std_DO_Config As New Std_DO_Config

            With _Std_DO_Config
                ' Integer division by a mask shifts the field down to bit 0. For a reply of &H1A0,
                ' Quad_Freq is (416 \ 32) And 3 = 1, DD_Func is (416 \ 128) And 1 = 1 and
                ' Resolution is (416 \ 256) And 7 = 1.
                .DD_Code = (_Reply) And DD_Code_MASK
                .ENC_Enable = (_Reply \ ENC_Enable_MASK) And &H1
                .SSI_Enable = (_Reply \ SSI_Enable_MASK) And &H1

                .DD_Polarity = (_Reply \ DD_Polarity_MASK) And &H1
                .SSI_Sync = (_Reply \ SSI_Sync_MASK) And &H1
                ' Two bits wide, so bit &H40 belongs to Quad_Freq and is not a separate flag.
                .Quad_Freq = (_Reply \ Quad_Freq_MASK) And &H3

                .DD_Func = (_Reply \ DD_Func_MASK) And &H1
                .Resolution = (_Reply \ Resolution_MASK) And &H7

                .Alarm = (_Reply \ Alarm_MASK) And &H1
                .Low_Freq = (_Reply \ Low_Freq_MASK) And &H1
                .ToggleAlarm = (_Reply \ ToggleAlarm_MASK) And &H1
                .InitAbsOut = (_Reply \ InitAbsOut_MASK) And &H1
                ' Two bits (&H8000 and &H10000). Exa_Parity below likewise uses &H20000 and
                ' &H40000, so no bits are left between the two fields.
                .SSIBitSel = (_Reply \ SSIBitSel_MASK) And &H3

                .Exa_Parity = (_Reply \ ExaParity_MASK) And &H3
                .Error_Bit = (_Reply \ ErrorBit_MASK) And &H1

            End With
            Return _Std_DO_Config
        End Get
        Set(ByVal value As Std_DO_Config)
            ' Each field is multiplied by its mask and the results are summed. The values are not
            ' re-masked, so a field outside its width spills into the next field: a Quad_Freq of 4
            ' adds &H80, which is DD_Func's bit.
            Dim _Reply As Integer = 0

            With value

                ' Quad_Freq 2 and Resolution 5 contribute 2 × &H20 = &H40 and 5 × &H100 = &H500,
                ' for &H540 in total.
                _Reply += .DD_Code
                _Reply += .ENC_Enable * ENC_Enable_MASK
                _Reply += .SSI_Enable * SSI_Enable_MASK


                _Reply += .DD_Polarity * DD_Polarity_MASK
                _Reply += .SSI_Sync * SSI_Sync_MASK
                _Reply += .Quad_Freq * Quad_Freq_MASK


                _Reply += .DD_Func * DD_Func_MASK
                _Reply += .Resolution * Resolution_MASK

                ' Order of the additions does not matter while every field stays in range, because
                ' the fields occupy separate bits.
                _Reply += .Exa_Parity * ExaParity_MASK


                _Reply += .Alarm * Alarm_MASK
                _Reply += .Low_Freq * Low_Freq_MASK
                _Reply += .ToggleAlarm * ToggleAlarm_MASK
                _Reply += .InitAbsOut * InitAbsOut_MASK
                _Reply += .SSIBitSel * SSIBitSel_MASK


                _Reply += .Error_Bit * ErrorBit_MASK

            End With

            ' Overwrites the whole register, so any bit not represented in Std_DO_Config ends up
            ' 0.
            FactoryConfig.STD_DO_REG(usb) = _Reply
        End Set
    End Property

    ''' <summary>
    ''' Same bit layout as Factory_Standard_DO_Config, but reads and writes the user STD_DO_REG at
    ''' address 7.
    ''' </summary>
    Public Shared Property User_Standard_DO_Config(ByVal usb As USB) As Std_DO_Config
        Get
            Dim _Reply As Integer = Common.UserConfig.STD_DO_REG(usb)
            Dim _Std_DO_Config As New Std_DO_Config

            With _Std_DO_Config
                .DD_Code = (_Reply) And DD_Code_MASK
                .ENC_Enable = (_Reply \ ENC_Enable_MASK) And &H1
                .SSI_Enable = (_Reply \ SSI_Enable_MASK) And &H1

                .DD_Polarity = (_Reply \ DD_Polarity_MASK) And &H1
                .SSI_Sync = (_Reply \ SSI_Sync_MASK) And &H1
                .Quad_Freq = (_Reply \ Quad_Freq_MASK) And &H3

                .DD_Func = (_Reply \ DD_Func_MASK) And &H1
                .Resolution = (_Reply \ Resolution_MASK) And &H7
                .Exa_Parity = (_Reply \ ExaParity_MASK) And &H3
                .Alarm = (_Reply \ Alarm_MASK) And &H1
                .Low_Freq = (_Reply \ Low_Freq_MASK) And &H1
                .ToggleAlarm = (_Reply \ ToggleAlarm_MASK) And &H1
                .InitAbsOut = (_Reply \ InitAbsOut_MASK) And &H1
                .SSIBitSel = (_Reply \ SSIBitSel_MASK) And &H3
                .Error_Bit = (_Reply \ ErrorBit_MASK) And &H1

            End With
            Return _Std_DO_Config
        End Get
        Set(ByVal value As Std_DO_Config)
            Dim _Reply As Integer = 0

            With value


                _Reply += .DD_Code
                _Reply += .ENC_Enable * ENC_Enable_MASK
                _Reply += .SSI_Enable * SSI_Enable_MASK


                _Reply += .DD_Polarity * DD_Polarity_MASK
                _Reply += .SSI_Sync * SSI_Sync_MASK
                _Reply += .Quad_Freq * Quad_Freq_MASK


                _Reply += .DD_Func * DD_Func_MASK
                _Reply += .Resolution * Resolution_MASK
                _Reply += .Exa_Parity * ExaParity_MASK

                _Reply += .Alarm * Alarm_MASK
                ' Four separate additions on one line, in the same bit order as the factory
                ' setter.
                _Reply += .Low_Freq * Low_Freq_MASK : _Reply += .ToggleAlarm * ToggleAlarm_MASK : _Reply += .InitAbsOut * InitAbsOut_MASK : _Reply += .SSIBitSel * SSIBitSel_MASK

                _Reply += .Error_Bit * ErrorBit_MASK

            End With

            UserConfig.STD_DO_REG(usb) = _Reply
        End Set
    End Property
#End Region

#Region "New Sys_STruCT"
    ''' <summary>
    ''' Public decoded form of the SysError status word, filled by SysError2 from bits &amp;H1 to
    ''' &amp;H10.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Public Structure SysErrorBit
        Dim ChecksumError As Boolean
        Dim WireError As Boolean
        Dim MagnetError As Boolean
        Dim TDCError As Boolean
        Dim AutoCalError As Boolean
    End Structure
    ''' <summary>
    ''' Filled by SysStatusXVR from bits &amp;H1 to &amp;H80 of the SysError status word.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Public Structure SysStatusXVRBit
        Dim A_Wire As Boolean
        Dim B_Wire As Boolean
        Dim NetX_Enable As Boolean
        Dim A_Enable As Boolean
        Dim B_Enable As Boolean
        Dim PresetReq As Boolean
        Dim Ccw As Boolean
        Dim Checksum As Boolean
        Dim Power As Boolean
    End Structure
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Friend Structure SysError
        Dim CheckSumError As Boolean
        Dim WireError As Boolean
        Dim MagnetError As Boolean
        Dim TDCError As Boolean
        Dim AutoCalError As Boolean
    End Structure

#End Region

    ''' <summary>
    ''' Reads status address 6 and splits bits 0 to 4 into SysErrorBit. A failed read gives 0
    ''' through Status.SysError, so it looks the same as having no errors.
    ''' </summary>
    Public Shared ReadOnly Property SysError2(ByVal usb As USB) As SysErrorBit
        Get
            Dim reply As Integer = Common.Status.SysError(usb)
            Dim _ErrorBit As SysErrorBit
            ' The integer converts to True when it is non-zero. For 0 the code returns Nothing,
            ' which for a structure is its default with every field False, the same result as
            ' decoding 0.
            If reply Then


                _ErrorBit.ChecksumError = CBool(reply And &H1)
                _ErrorBit.WireError = CBool(reply And &H2)
                _ErrorBit.MagnetError = CBool(reply And &H4)
                _ErrorBit.TDCError = CBool(reply And &H8)
                _ErrorBit.AutoCalError = CBool(reply And &H10)

                Return _ErrorBit
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Decodes the same status word as SysError2 but with a different bit meaning; a reply of
    ''' &amp;H41 gives A_Wire and Ccw True.
    ''' </summary>
    Public Shared ReadOnly Property SysStatusXVR(ByVal usb As USB) As SysStatusXVRBit
        Get
            Dim reply As Integer = Common.Status.SysError(usb)
            Dim _SysStatusXVRBit As SysStatusXVRBit
            If reply Then


                _SysStatusXVRBit.A_Wire = CBool(reply And &H1)
                _SysStatusXVRBit.B_Wire = CBool(reply And &H2)
                _SysStatusXVRBit.NetX_Enable = CBool(reply And &H4)
                _SysStatusXVRBit.A_Enable = CBool(reply And &H8)
                _SysStatusXVRBit.B_Enable = CBool(reply And &H10)
                _SysStatusXVRBit.PresetReq = CBool(reply And &H20)
                _SysStatusXVRBit.Ccw = CBool(reply And &H40)
                _SysStatusXVRBit.Checksum = CBool(reply And &H80)

                Return _SysStatusXVRBit
            Else
                Return Nothing
            End If
        End Get
    End Property

End Class

''' <summary>
''' Values of Std_DO_Config.Low_Freq and Std_DO_Config.Alarm.
''' </summary>
Public Enum eLowFreq
    ''' <summary>
    ''' A Std_DO_Config.Low_Freq of 1 means bit &amp;H1000 of STD_DO_REG is set.
    ''' </summary>
    LowFreq = 1
End Enum

''' <summary>
''' A value of 1 here corresponds to the Alarm field being set, that is, bit &amp;H800 of
''' STD_DO_REG.
''' </summary>
Public Enum eAlarmPolarity
    Reverse = 1
End Enum
End Namespace
