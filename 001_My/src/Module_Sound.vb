Imports System.Runtime.InteropServices

''' <summary>
''' Enumerates the waveIn and waveOut devices through winmm and maps a device name back to its
''' numeric id. It also converts sample buffers between 8- or 16-bit linear PCM and mu-law, which
''' uses one byte per sample. The name lists and the id lookups both walk device numbers 0..count-1,
''' so a name picked from a list can be turned into the id that the open calls take. Buffer
''' conversion runs through the per-sample MulawToLinear and Linear2uLaw, and Linear2uLaw finds its
''' segment in the Segment table through Search. The enums, structures, delegates and DllImport
''' declarations mirror the native wave API, so callers can open devices, prepare and queue WAVEHDR
''' buffers and receive callbacks.
''' </summary>
Module Module_Sound
    ''' <summary>
    ''' Returns output device names in device-number order and skips any device whose capability
    ''' query fails, so a list position can differ from the device id. With no devices the list is
    ''' empty.
    ''' </summary>
    Public Function GetPlayBackNames() As List(Of String)
        GetPlayBackNames = New List(Of String)
        Dim lngX As Integer
        Dim WavOutCaps As WAVEOUTCAPS
        Dim bytRetVal As Integer
        WavOutCaps = New WAVEOUTCAPS
        Dim WavOutNum As Integer
        Try : WavOutNum = waveOutGetNumDevs() : Catch : End Try
        For lngX = 0 To WavOutNum - 1
            ' The size argument must be the marshaled size of WAVEOUTCAPS, since it tells winmm
            ' how many bytes it may fill.
            bytRetVal = waveOutGetDevCaps(lngX, WavOutCaps, Marshal.SizeOf(GetType(WAVEOUTCAPS)))
            ' Zero means success, and any nonzero code leaves that device out.
            If bytRetVal = Fix(HRESULT.S_OK) Then
                GetPlayBackNames.Add(WavOutCaps.szPname)
            End If
        Next
    End Function

    ''' <summary>
    ''' Same as GetPlayBackNames but for input devices; failed queries are skipped here too.
    ''' </summary>
    Public Function GetRecordingNames() As List(Of String)
        GetRecordingNames = New List(Of String)
        Dim lngX As Integer
        Dim WavInCaps As WAVEINCAPS
        Dim bytRetVal As Integer
        WavInCaps = New WAVEINCAPS
        Dim WavInNum As Integer
        WavInNum = waveInGetNumDevs()
        For lngX = 0 To WavInNum - 1
            bytRetVal = waveInGetDevCaps(lngX, WavInCaps, Marshal.SizeOf(GetType(WAVEINCAPS)))
            If bytRetVal = Fix(HRESULT.S_OK) Then
                GetRecordingNames.Add(WavInCaps.szPname)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the first input device number whose name equals Name, or -1 when nothing matches or
    ''' there are no devices. Because szPname holds at most 31 characters, Name should come from
    ''' GetRecordingNames.
    ''' </summary>
    Public Function GetWaveInDeviceIdByName(ByVal Name As String) As Integer
        Dim numDevs As Integer = waveInGetNumDevs()
        Dim wic As New WAVEINCAPS
        For i As Integer = 0 To numDevs - 1
            Dim result As HRESULT = waveInGetDevCaps(i, wic, Marshal.SizeOf(GetType(WAVEINCAPS)))
            ' AndAlso skips the name compare when the query failed, so a name left in wic from an
            ' earlier device is never matched.
            If result = HRESULT.S_OK AndAlso wic.szPname = Name Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Output counterpart of GetWaveInDeviceIdByName, with the same first-match and -1 rules.
    ''' </summary>
    Public Function GetWaveOutDeviceIdByName(ByVal Name As String) As Integer
        Dim numDevs As Integer = waveOutGetNumDevs()
        Dim wic As New WAVEOUTCAPS
        For i As Integer = 0 To numDevs - 1
            Dim result As HRESULT = waveOutGetDevCaps(i, wic, Marshal.SizeOf(GetType(WAVEOUTCAPS)))
            If result = HRESULT.S_OK AndAlso wic.szPname = Name Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Decodes one mu-law byte: it inverts the bits, rebuilds the mantissa with the 0x84 bias,
    ''' shifts by the 3-bit exponent and applies the sign. Only the low 8 bits of Value matter.
    ''' Example: 0x00 inverts to 0xFF and gives 15*8+132 = 252, shifted by 7 = 32256; the sign bit
    ''' is set, so the result is 132-32256 = -32124. For 0xFF the result is 132-132 = 0.
    ''' </summary>
    Public Function MulawToLinear(ByVal Value As Integer) As Integer
        Value = Not Value
        Dim linearValue As Integer = ((Value And &HF) << 3) + &H84
        linearValue = (CInt(linearValue) << ((Value And &H70) >> 4))
        If (Value And &H80) > 0 Then
            Return (&H84 - linearValue)
        Else
            Return (linearValue - &H84)
        End If
    End Function

    ''' <summary>
    ''' Upper bounds of the eight segments after Linear2uLaw adds its 0x21 bias. Each bound doubles
    ''' the last, so the index Search returns is the exponent stored in bits 4-6.
    ''' </summary>
    Private Segment As Short() = {&H3F, &H7F, _
             &HFF, &H1FF, &H3FF, _
             &H7FF, &HFFF, &H1FFF}

    ''' <summary>
    ''' Returns the index of the first Table entry at least Value, or Size when Value exceeds them
    ''' all. Table must be ascending and at least Size long.
    ''' </summary>
    Private Function Search(ByVal Value As Integer, ByVal Table As Short(), ByVal Size As Integer) As Integer
        Dim I As Integer = 0
        Dim Index As Integer = 0
        While (I < Size)
            If Value <= Table(Index) Then
                Return I
            End If
            Index = (Index + 1)
            I = (I + 1)
        End While
        Return Size
    End Function

    ''' <summary>
    ''' Encodes one signed sample by dropping two low bits, taking the magnitude, clamping, biasing
    ''' and finding the segment. It then packs the segment with four mantissa bits and XORs the
    ''' result with a mask that inverts the bits and sets the sign. Example: 1000 becomes 250 and
    ''' then 283, which falls in segment 3. The mantissa is (283&gt;&gt;4) And 15 = 1, giving 0x31;
    ''' XOR 0xFF makes 0xCE, which decodes to 988. For -1000 the mask is 0x7F, which gives 0x4E
    ''' (-988).
    ''' </summary>
    Function Linear2uLaw(ByVal Value As Integer) As Byte
        Dim Mask As Integer = 0
        Dim SegIndex As Integer = 0
        Dim uLawByte As Byte = 0
        ' The arithmetic shift keeps the sign. CShort throws OverflowException once Value >> 2
        ' leaves the Short range, at about ±131072.
        Value = CShort(Fix(Value >> 2))
        ' After the XOR, mask 0x7F leaves bit 7 clear for negatives and mask 0xFF sets it for
        ' positives, matching the sign test in MulawToLinear.
        If (Value < 0) Then
            Value = CShort(Fix(-Value))
            Mask = &H7F
        Else
            Mask = &HFF
        End If
        ' The clamp plus the bias reaches 0x2000, one past the last Segment bound, so a clamped
        ' sample takes the SegIndex >= 8 branch.
        If (Value > &H1FDF) Then
            Value = &H1FDF
        End If
        Value = Value + &H21
        SegIndex = Search(Value, Segment, 8)
        ' The largest codes come out here: 0x80 for positive input and 0x00 for negative, which
        ' decode to +32124 and -32124.
        If (SegIndex >= 8) Then
            Return CByte(&H7F Xor Mask)
        Else
            ' Shifting by SegIndex+1 keeps the four bits just below the segment's leading bit.
            uLawByte = CByte(((SegIndex << 4) _
                        Or ((Value >> (SegIndex + 1)) And &HF)))
            Return CByte(uLawByte Xor Mask)
        End If
    End Function

    ''' <summary>
    ''' Each mu-law byte becomes one frame of NewByteLen bytes, with the decoded value copied into
    ''' every channel in BitConverter byte order. Example: 100 bytes at 16-bit stereo give 4-byte
    ''' frames, 400 bytes in all. At 8 bits the high byte is kept, offset by 128. Other bit and channel
    ''' combinations leave zeros.
    ''' </summary>
    Public Function MulawToLinear(ByVal Bytes() As Byte, ByVal BitsPerSample As Integer, ByVal Channels As Integer) As Byte()
        Dim NewByteLen As Integer = ((Channels * BitsPerSample) \ 8)
        Dim Ret(((Bytes.Length * NewByteLen) - 1)) As Byte
        Dim OI As Integer = 0
        Dim NI As Integer = 0
        While OI < Bytes.Length
            ' Bytes(OI) widens to Integer, so this calls the single-sample overload.
            Dim Val As Integer = MulawToLinear(Bytes(OI))
            Dim NewBytes() As Byte = BitConverter.GetBytes(Val)
            Select Case BitsPerSample
                Case 8
                    Select Case Channels
                        Case 1
                            Ret(NI) = CByte((Val >> 8) + 128)
                        Case 2
                            Ret(NI) = CByte((Val >> 8) + 128)
                            Ret((NI + 1)) = CByte((Val >> 8) + 128)
                    End Select
                Case 16
                    Select Case Channels
                        Case 1
                            Ret(NI) = NewBytes(0)
                            Ret((NI + 1)) = NewBytes(1)
                        Case 2
                            Ret(NI) = NewBytes(0)
                            Ret((NI + 1)) = NewBytes(1)
                            Ret((NI + 2)) = NewBytes(0)
                            Ret((NI + 3)) = NewBytes(1)
                    End Select
            End Select
            OI = (OI + 1)
            NI = (NI + NewByteLen)
        End While
        Return Ret
    End Function

    ''' <summary>
    ''' Writes one mu-law byte per frame, Bytes.Length \ NB bytes in all, so a trailing partial
    ''' frame is dropped. For example, 640 bytes of 16-bit mono give 320. In stereo only the first
    ''' sample of each frame is encoded. NB of zero (Channels*BitsPerSample under 8) throws
    ''' DivideByZeroException.
    ''' </summary>
    Public Function LinearToMuLaw(ByVal Bytes() As Byte, ByVal BitsPerSample As Integer, ByVal Channels As Integer) As Byte()
        Dim NB As Integer = ((Channels * BitsPerSample) \ 8)
        Dim Ret(((Bytes.Length \ NB) - 1)) As Byte
        Dim OI As Integer = 0
        Dim I As Integer = 0
        While I < Ret.Length
            Select Case BitsPerSample
                Case 8
                    Select Case Channels
                        Case 1
                            ' An 8-bit sample is centered on 128 and scaled to 16 bits for Linear2uLaw.
                            Ret(I) = Linear2uLaw((CInt(Bytes(OI)) - 128) << 8)
                            OI = (OI + 1)
                        Case 2
                            Ret(I) = Linear2uLaw((CInt(Bytes(OI)) - 128) << 8)
                            OI = (OI + 2)
                    End Select
                Case 16
                    Select Case Channels
                        Case 1
                            ' OI advances by NB each frame and the loop runs only over whole
                            ' frames, so ToInt16 always reads inside Bytes.
                            Ret(I) = Linear2uLaw(BitConverter.ToInt16(Bytes, OI))
                            OI = (OI + 2)
                        Case 2
                            Ret(I) = Linear2uLaw(BitConverter.ToInt16(Bytes, OI))
                            OI = (OI + 4)
                    End Select
            End Select
            I = (I + 1)
        End While
        Return Ret
    End Function

    ''' <summary>
    ''' S_OK is 0, the same value as MMSYSERR_NOERROR, which the capability calls return on success.
    ''' </summary>
    <Flags> _
    Enum HRESULT As Long
        S_OK = 0
        S_FALSE = 1
    End Enum

    ''' <summary>
    ''' Field order and widths follow the native wave format header that the open calls read. For
    ''' PCM, nBlockAlign = nChannels*wBitsPerSample/8 and nAvgBytesPerSec =
    ''' nSamplesPerSec*nBlockAlign; for example, 8000 Hz 16-bit mono gives 2 and 16000.
    ''' </summary>
    Structure WAVEFORMATEX
        Public wFormatTag As UInt16
        Public nChannels As UInt16
        Public nSamplesPerSec As Integer
        Public nAvgBytesPerSec As Integer
        Public nBlockAlign As UInt16
        Public wBitsPerSample As UInt16
        Public cbSize As UInt16
    End Structure

    ''' <summary>
    ''' CharSet.Auto on both this struct and the import keeps the string width matched, and
    ''' SizeConst 32 caps szPname at 31 characters plus the terminator. Reordering or resizing the
    ''' fields breaks the marshaled layout.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto, Pack:=4)> _
    Structure WAVEINCAPS
        Public wMid As Int16
        Public wPid As Int16
        Public vDriverVersion As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> _
        Public szPname As String
        Public dwFormats As Integer
        Public wChannels As Int16
        Public wReserved As Int16
        Public dwSupport As Integer
    End Structure


    ''' <summary>
    ''' Same layout rules as WAVEINCAPS.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto, Pack:=4)> _
    Structure WAVEOUTCAPS
        Public wMid As Int16
        Public wPid As Int16
        Public vDriverVersion As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> _
        Public szPname As String
        Public dwFormats As Integer
        Public wChannels As Int16
        Public wReserved As Int16
        Public dwSupport As Integer
    End Structure

    Public Enum MMSYSERR
        MMSYSERR_BASE = 0
        MMSYSERR_NOERROR = 0
    End Enum

    ''' <summary>
    ''' Returned by the open, start, prepare, write and close calls; zero is success.
    ''' </summary>
    Public Enum MMRESULT
        MMSYSERR_NOERROR = 0

        MMSYSERR_ERROR = 1
        MMSYSERR_BADDEVICEID = 2
        MMSYSERR_NOTENABLED = 3
        MMSYSERR_ALLOCATED = 4
        MMSYSERR_INVALHANDLE = 5
        MMSYSERR_NODRIVER = 6
        MMSYSERR_NOMEM = 7
        MMSYSERR_NOTSUPPORTED = 8
        MMSYSERR_BADERRNUM = 9
        MMSYSERR_INVALFLAG = 10
        MMSYSERR_INVALPARAM = 11
        MMSYSERR_HANDLEBUSY = 12
        MMSYSERR_INVALIDALIAS = 13
        MMSYSERR_BADDB = 14
        MMSYSERR_KEYNOTFOUND = 15
        MMSYSERR_READERROR = 16
        MMSYSERR_WRITEERROR = 17
        MMSYSERR_DELETEERROR = 18
        MMSYSERR_VALNOTFOUND = 19
        MMSYSERR_NODRIVERCB = 20
        WAVERR_BADFORMAT = 32
        WAVERR_STILLPLAYING = 33
        WAVERR_UNPREPARED = 34
    End Enum

    ''' <summary>
    ''' Members combine with Or into dwFlags. For example, CALLBACK_FUNCTION Or WAVE_FORMAT_DIRECT =
    ''' 196616, and CALLBACK_FUNCTION is what makes the driver invoke the dwCallBack delegate.
    ''' </summary>
    <Flags> _
    Public Enum CALLBACK
        CALLBACK_NULL = 0
        ''' CALLBACK_FUNCTION 
        ''' = 0x00030000l Callback procedure. 
        CALLBACK_FUNCTION = 196608
        ''' CALLBACK_EVENT 
        ''' = 0x00050000l Event. 
        CALLBACK_EVENT = 327680
        ''' CALLBACK_WINDOW 
        ''' = 0x00010000l Window handle. 
        CALLBACK_WINDOW = 65536
        ''' CALLBACK_THREAD 
        ''' = (CALLBACK_TASK) 
        ''' = 0x00020000L Application-specific thread. 
        CALLBACK_THREAD = 131072
        ''' WAVE_FORMAT_QUERY
        ''' = 0x0001 Verifies that the device supports the specified
        ''' format but does not open the device.
        WAVE_FORMAT_QUERY = 1
        ''' WAVE_MAPPED 
        ''' = 0x0004 The uDeviceID parameter specifies a waveform
        ''' device to be mapped to by the wave mapper.
        WAVE_MAPPED = 4
        ''' WAVE_FORMAT_DIRECT
        ''' = 0x0008 If this flag is specified, the ACM driver does
        ''' not perform conversions on the data.
        WAVE_FORMAT_DIRECT = 8
    End Enum

    ''' <summary>
    ''' The delegate handed to waveInOpen must stay referenced while the device is open, because
    ''' native code holds only a function pointer that the garbage collector cannot see.
    ''' </summary>
    Public Delegate Sub DelegateWaveInProc(ByVal hWaveIn As IntPtr, _
                                           ByVal msg As WIM_Messages, _
                                           ByVal dwInstance As IntPtr, _
                                           ByRef wavehdr As WAVEHDR, _
                                           ByVal lParam As IntPtr)

    ''' <summary>
    ''' The same lifetime rule applies to the delegate passed to waveOutOpen.
    ''' </summary>
    Public Delegate Sub DelegateWaveOutProc(ByVal hWaveOut As IntPtr, _
                                            ByVal msg As WOM_Messages, _
                                            ByVal dwInstance As IntPtr, _
                                            ByRef wavehdr As WAVEHDR, _
                                            ByVal lParam As IntPtr)

    ''' <summary>
    ''' Values for msg in DelegateWaveOutProc; DONE reports that a buffer queued with waveOutWrite
    ''' has finished.
    ''' </summary>
    Public Enum WOM_Messages As Integer
        [OPEN] = 955
        [CLOSE] = 956
        [DONE] = 957
    End Enum

    ''' <summary>
    ''' Values for msg in DelegateWaveInProc; DATA reports a filled buffer, and dwBytesRecorded
    ''' gives its valid length.
    ''' </summary>
    Public Enum WIM_Messages As Integer
        [OPEN] = 958
        [CLOSE] = 959
        [DATA] = 960
    End Enum

    ''' <summary>
    ''' Tested with And against WAVEHDR.dwFlags.
    ''' </summary>
    <Flags> _
    Public Enum WaveHdrFlags
        ' Done bit 
        WHDR_DONE = 1
        ' Set by waveOutPrepareHeader 
        WHDR_PREPARED = 2
        ' Loop start block 
        WHDR_BEGINLOOP = 4
        ' Loop end block 
        WHDR_ENDLOOP = 8
        ' Reserved for driver 
        WHDR_INQUEUE = 16
    End Enum

    ''' <summary>
    ''' Each buffer is prepared, queued with waveOutWrite or waveInAddBuffer, and unprepared once
    ''' WHDR_DONE is set. The IntPtr fields let one declaration match both 32- and 64-bit layouts.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Structure WAVEHDR
        ' pointer to locked data buffer 
        ''' LPSTR
        Public lpData As IntPtr
        ' length of data buffer 
        ''' DWORD
        Public dwBufferLength As Integer
        ' used for input only 
        ''' DWORD
        Public dwBytesRecorded As Integer
        ' for client's use 
        ''' DWORD_PTR
        Public dwUser As IntPtr
        ' assorted flags (see defines) 
        ''' DWORD
        Public dwFlags As WaveHdrFlags
        ' loop control counter 
        ''' DWORD
        Public dwLoops As Integer
        ' PWaveHdr, reserved for driver
        ''' struct wavehdr_tag * 
        Public lpNext As IntPtr
        ''' DWORD_PTR
        Public reserved As IntPtr
    End Structure

    ''' <summary>
    ''' The value placed in WAVEFORMATEX.wFormatTag for uncompressed samples.
    ''' </summary>
    <Flags> _
    Public Enum WaveFormatFlags
        WAVE_FORMAT_PCM = 1
    End Enum

    ''' <summary>
    ''' hWaveOut receives the handle that every later output call takes.
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="waveOutOpen", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutOpen(ByRef hWaveOut As IntPtr, ByVal uDeviceID As Integer, ByRef lpFormat As WAVEFORMATEX, ByVal dwCallBack As DelegateWaveOutProc, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInOpen")> _
    Public Function waveInOpen(ByRef hWaveIn As IntPtr, ByVal deviceId As Integer, ByRef wfx As WAVEFORMATEX, ByVal dwCallBack As DelegateWaveInProc, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Recorded data goes only into buffers queued with waveInAddBuffer.
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="waveInStart", SetLastError:=True)> _
    Public Function waveInStart(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInGetDevCaps", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveInGetDevCaps(ByVal index As Integer, ByRef pwic As WAVEINCAPS, ByVal cbwic As Integer) As Integer
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInGetNumDevs", SetLastError:=True)> _
    Public Function waveInGetNumDevs() As Integer
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutGetDevCaps", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutGetDevCaps(ByVal index As Integer, ByRef pwoc As WAVEOUTCAPS, ByVal cbwoc As Integer) As Integer
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutGetNumDevs", SetLastError:=True)> _
    Public Function waveOutGetNumDevs() As Integer
    End Function

    ''' <summary>
    ''' pwh must already be prepared, and cbwh is Marshal.SizeOf(GetType(WAVEHDR)).
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="waveOutWrite", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutWrite(ByVal hWaveOut As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutPrepareHeader", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutPrepareHeader(ByVal hWaveOut As IntPtr, ByRef lpWaveOutHdr As WAVEHDR, ByVal uSize As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInStop", SetLastError:=True)> _
    Public Function waveInStop(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' Returns all pending input buffers as done, which clears the queue before unprepare and
    ''' close.
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="waveInReset", SetLastError:=True)> _
    Public Function waveInReset(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutReset", SetLastError:=True)> _
    Public Function waveOutReset(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInPrepareHeader", SetLastError:=True)> _
    Public Function waveInPrepareHeader(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInUnprepareHeader", SetLastError:=True)> _
    Public Function waveInUnprepareHeader(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutUnprepareHeader", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutUnprepareHeader(ByVal hWaveOut As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInAddBuffer", SetLastError:=True)> _
    Public Function waveInAddBuffer(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveInClose", SetLastError:=True)> _
    Public Function waveInClose(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutClose", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutClose(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' waveOutRestart resumes playback from the position where this call paused it.
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="waveOutPause")> _
    Public Function waveOutPause(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", EntryPoint:="waveOutRestart", SetLastError:=True)> _
    Public Function waveOutRestart(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function
End Module
