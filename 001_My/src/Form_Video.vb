Imports System.IO.MemoryStream
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.GCHandle
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Sockets

Partial Public Class Form_Video
    ''' <summary>
    ''' Class_Packet holds one RTP-style header. Parse reads the fields out of a received byte array
    ''' and keeps the bytes after the header in Data. ToBytes writes only the 12 fixed header bytes,
    ''' so the caller must append any payload itself, as Recorder_DataRecorded does. The defaults
    ''' here are the same values Form_Video_Load sets on the shared outgoing instance.
    ''' </summary>
    Private Class Class_Packet
        ''' <summary>
        ''' Parse recomputes this as 12 plus 4 bytes per CSRC entry. ToBytes always writes exactly
        ''' 12 bytes, whatever this holds.
        ''' </summary>
        Public HeaderLength As Integer = 12
        Public Version As Integer = 2
        Public Padding As Boolean = False
        Public Extension As Boolean = False
        Public CSRCCount As Integer = 0
        Public Marker As Boolean = False
        Public PayloadType As Integer = 0
        Public SequenceNumber As UInt16 = 0
        Public Timestamp As Integer = 0
        Public SourceId As Integer = 0
        Public Data As Byte()

        ''' <summary>
        ''' Input shorter than 12 bytes leaves every field untouched and Data as Nothing. Example: a
        ''' 524-byte packet with CSRC count 0 gives HeaderLength 12 and 512 bytes of Data. With a
        ''' CSRC count of 15 the header would be 72 bytes, so a 50-byte packet still gets its fields
        ''' parsed but Data stays Nothing, which PlayVoice treats as nothing to play.
        ''' </summary>
        Public Sub Parse(ByVal Data As Byte())
            If Data.Length >= 12 Then
                ' The first byte packs the version in bits 6-7, padding in bit 5, extension in bit
                ' 4 and the CSRC count in bits 0-3. For example, 0x80 gives version 2 with
                ' padding, extension and count all zero.
                Me.Version = ByteToInteger(Data(0), 6, 2)
                Me.Padding = ByteToInteger(Data(0), 5, 1)
                Me.Extension = ByteToInteger(Data(0), 4, 1)

                Me.CSRCCount = ByteToInteger(Data(0), 0, 4)

                ' The second byte carries the marker in its top bit and the payload type in the
                ' low seven bits.
                Me.Marker = ByteToInteger(Data(1), 7, 1)
                Me.PayloadType = ByteToInteger(Data(1), 0, 7)

                Me.HeaderLength = 12 + (Me.CSRCCount * 4)

                ' The two bytes are swapped before BitConverter reads them, so the big-endian
                ' order on the wire comes out right on a little-endian machine. Wire bytes 0x12,
                ' 0x34 give 0x1234.
                Me.SequenceNumber = BitConverter.ToUInt16(New Byte() {Data(3), Data(2)}, 0)

                Me.Timestamp = BitConverter.ToInt32(New Byte() {Data(7), Data(6), Data(5), Data(4)}, 0)

                Me.SourceId = BitConverter.ToInt32(New Byte() {Data(11), Data(10), Data(9), Data(8)}, 0)

                ' When the packet is exactly header-sized, ReDim with upper bound -1 makes an
                ' empty array rather than Nothing, so PlayVoice still passes it on.
                If Data.Length >= HeaderLength Then
                    ReDim Me.Data(Data.Length - HeaderLength - 1)
                    Array.Copy(Data, HeaderLength, Me.Data, 0, Data.Length - HeaderLength)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Builds a mask of Length bits starting at bit Start, ANDs it with Value and shifts the
        ''' result down to bit 0. Example: Value 0x80, Start 6, Length 2 gives mask 0xC0; 0x80 And
        ''' 0xC0 is 0x80, and shifting right by 6 gives 2. Masking the shift with 7 keeps it within
        ''' 0-7, which every caller's Start already is.
        ''' </summary>
        Private Function ByteToInteger(ByVal Value As Byte, ByVal Start As Integer, ByVal Length As Integer) As Integer
            Dim BitMap As Byte = 0
            For Index As Integer = 0 To Length - 1
                BitMap = BitMap Or (2 ^ (Start + Index))
            Next

            Return Convert.ToInt32((Value And BitMap) >> (7 And Start))
        End Function

        ''' <summary>
        ''' Mirrors Parse for the fixed part of the header. With Version 2 and every flag off, byte
        ''' 0 is 0x80; a sequence number of 0x1234 becomes bytes 2 and 3 as 0x12, 0x34.
        ''' </summary>
        Public Function ToBytes() As Byte()
            Dim HeaderData As Byte() = New Byte(11) {}

            HeaderData(0) = (Version << 6)
            HeaderData(0) = HeaderData(0) Or (Convert.ToInt32(Padding) << 5)
            HeaderData(0) = HeaderData(0) Or (Convert.ToInt32(Extension) << 4)
            HeaderData(0) = HeaderData(0) Or (Convert.ToInt32(CSRCCount))
            HeaderData(1) = (Convert.ToInt32(Marker) << 7)
            HeaderData(1) = HeaderData(1) Or (Convert.ToInt32(PayloadType))


            ' BitConverter returns bytes in machine order. Taking index 1 before index 0 (and 3
            ' down to 0 below) writes big-endian order on a little-endian host.
            Dim SNData As Byte() = BitConverter.GetBytes(SequenceNumber)
            HeaderData(2) = SNData(1)
            HeaderData(3) = SNData(0)

            Dim TimeData As Byte() = BitConverter.GetBytes(Timestamp)
            HeaderData(4) = TimeData(3)
            HeaderData(5) = TimeData(2)
            HeaderData(6) = TimeData(1)
            HeaderData(7) = TimeData(0)

            Dim SRCData As Byte() = BitConverter.GetBytes(SourceId)
            HeaderData(8) = SRCData(3)
            HeaderData(9) = SRCData(2)
            HeaderData(10) = SRCData(1)
            HeaderData(11) = SRCData(0)

            Return HeaderData
        End Function
    End Class

    ''' <summary>
    ''' Class_Recorder captures 8 kHz 16-bit mono PCM through the waveIn API. Start opens the
    ''' device, prepares pinned buffers, starts recording and then starts the recording thread. The
    ''' WaveInProc callback stores the header the driver just filled and signals
    ''' AutoResetEventDataRecorded. The thread then copies the bytes, raises DataRecorded and
    ''' requeues the buffers. Locker serializes Start, Stop and the per-buffer work.
    ''' </summary>
    Private Class Class_Recorder
        Private Locker As New Object

        Private hWaveIn As IntPtr = System.IntPtr.Zero
        Private WaveInDeviceName As String = ""
        Private IsWaveInOpened As Boolean = False
        Private IsWaveInStarted As Boolean = False
        Private IsThreadRecordingRunning As Boolean = False
        Private IsDataIncomming As Boolean = False
        Private Stopped As Boolean = False

        ''' <summary>
        ''' With these defaults, each 1024-byte buffer holds 512 samples, which is 64 ms of audio at
        ''' 8000 samples per second.
        ''' </summary>
        Private SamplesPerSecond As Integer = 8000
        Private BitsPerSample As Integer = 16
        Private Channels As Integer = 1
        Private BufferCount As Integer = 8
        Private BufferSize As Integer = 1024

        ''' <summary>
        ''' The header array is pinned through GCWaveInHandleHeaderArray and each data buffer
        ''' through GCWaveInHandleBuffers. This keeps the addresses handed to waveIn fixed while the
        ''' driver writes into them.
        ''' </summary>
        Private WaveInHeaders As Module_Sound.WAVEHDR()

        Private GCWaveInHandleBuffers As System.Runtime.InteropServices.GCHandle()
        Private GCWaveInHandleHeaderArray As System.Runtime.InteropServices.GCHandle
        Private GCWaveInHandle As System.Runtime.InteropServices.GCHandle

        ''' <summary>
        ''' Only the header from the latest DATA message is kept. When the thread wakes, it reads
        ''' whichever header was stored last.
        ''' </summary>
        Private CurrentRecordedHeader As Module_Sound.WAVEHDR

        ''' <summary>
        ''' The callback delegate is held in a field for the recorder's whole lifetime. A delegate
        ''' referenced only by native code could otherwise be collected while waveIn still calls it.
        ''' </summary>
        Private DelegateWaveInProc As Module_Sound.DelegateWaveInProc
        Private ThreadRecording As System.Threading.Thread

        Private AutoResetEventDataRecorded As New System.Threading.AutoResetEvent(False)

        Public Delegate Sub DelegateDataRecorded(ByVal Data As Byte())
        Public Delegate Sub DelegateStopped()

        Public Event RecordingStopped As DelegateStopped
        Public Event DataRecorded As DelegateDataRecorded

        Public Sub New()
            DelegateWaveInProc = AddressOf WaveInProc
        End Sub

        ''' <summary>
        ''' True only when the device is open, recording has started and the thread flag is set.
        ''' Stop clears the thread flag first, so a second Stop call returns False.
        ''' </summary>
        Public ReadOnly Property Started() As Boolean
            Get
                If Not IsWaveInStarted Then Return False
                If Not IsWaveInOpened Then Return False
                If Not IsThreadRecordingRunning Then Return False
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Prepares BufferCount headers, each pointing at a freshly pinned 1024-byte array. Only
        ''' header 0 is queued here; the recording thread queues the rest after the first DATA
        ''' wake-up, because it requeues every header that is not in the queue. Returns True only
        ''' when every header was prepared.
        ''' </summary>
        Private Function CreateWaveInHeaders() As Boolean
            Dim CreatedHeadersCount As Integer = 0

            ReDim WaveInHeaders(BufferCount - 1)
            ReDim GCWaveInHandleBuffers(BufferCount - 1)
            Me.GCWaveInHandleHeaderArray = System.Runtime.InteropServices.GCHandle.Alloc(WaveInHeaders, GCHandleType.Pinned)

            For Index As Integer = 0 To BufferCount - 1
                Dim Buffer As Byte() = New Byte(BufferSize - 1) {}

                GCWaveInHandleBuffers(Index) = GCHandle.Alloc(Buffer, GCHandleType.Pinned)

                WaveInHeaders(Index).lpData = GCWaveInHandleBuffers(Index).AddrOfPinnedObject
                WaveInHeaders(Index).dwBufferLength = BufferSize
                WaveInHeaders(Index).dwLoops = 0
                WaveInHeaders(Index).dwUser = System.IntPtr.Zero
                WaveInHeaders(Index).lpNext = System.IntPtr.Zero
                WaveInHeaders(Index).reserved = System.IntPtr.Zero

                Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInPrepareHeader(hWaveIn, WaveInHeaders(Index), SizeOf(WaveInHeaders(Index)))

                If MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                    If Index = 0 Then
                        MM = Module_Sound.waveInAddBuffer(hWaveIn, WaveInHeaders(Index), SizeOf(WaveInHeaders(Index)))
                    End If

                    CreatedHeadersCount += 1
                End If
            Next

            Return IIf(CreatedHeadersCount = BufferCount, True, False)
        End Function

        ''' <summary>
        ''' Unprepares every header and frees the pinned handles, swallowing any exception. Both
        ''' CloseWaveIn and the CLOSE callback call it. On the second pass the IsAllocated checks
        ''' skip handles that are already freed.
        ''' </summary>
        Private Sub FreeWaveInHeaders()
            Try
                If Not WaveInHeaders Is Nothing Then
                    For Index As Integer = 0 To WaveInHeaders.Length - 1
                        Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInUnprepareHeader(hWaveIn, WaveInHeaders(Index), SizeOf(WaveInHeaders(Index)))

                        If Me.GCWaveInHandleBuffers(Index).IsAllocated Then
                            Me.GCWaveInHandleBuffers(Index).Free()
                        End If
                    Next

                    If Me.GCWaveInHandleHeaderArray.IsAllocated Then
                        Me.GCWaveInHandleHeaderArray.Free()
                    End If
                End If
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' IsThreadRecordingRunning is set before the thread starts. Because Start has already set
        ''' the opened and started flags, Started is True when the thread's loop first tests it.
        ''' </summary>
        Private Sub StartThreadRecording()
            If Me.Started = False Then
                ThreadRecording = New Thread(AddressOf OnThreadRecording)
                IsThreadRecordingRunning = True

                ThreadRecording.Priority = ThreadPriority.AboveNormal
                ThreadRecording.Start()
            End If
        End Sub

        ''' <summary>
        ''' Opens the device only when there is no handle and the opened flag is clear; otherwise it
        ''' treats the device as already open and returns True. At 16 bits mono, block align is 2
        ''' bytes and the average rate is 2 * 8000 = 16000 bytes per second. Success is judged by
        ''' whether waveInOpen filled in a non-zero handle, not by its return code.
        ''' </summary>
        Private Function OpenWaveIn() As Boolean
            If hWaveIn = System.IntPtr.Zero Then

                If Not IsWaveInOpened Then

                    Dim WaveFormat As Module_Sound.WAVEFORMATEX = Nothing

                    WaveFormat.wFormatTag = 1
                    WaveFormat.nChannels = Channels
                    WaveFormat.nSamplesPerSec = SamplesPerSecond
                    WaveFormat.wBitsPerSample = BitsPerSample
                    WaveFormat.nBlockAlign = (WaveFormat.wBitsPerSample * WaveFormat.nChannels) >> 3
                    WaveFormat.nAvgBytesPerSec = WaveFormat.nBlockAlign * WaveFormat.nSamplesPerSec
                    Dim SelectDeviceId As Integer = GetWaveInDeviceIdByName(WaveInDeviceName)
                    Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInOpen(hWaveIn, SelectDeviceId, WaveFormat, DelegateWaveInProc, 0, Fix(Module_Sound.CALLBACK.CALLBACK_FUNCTION))

                    If hWaveIn = System.IntPtr.Zero Then
                        IsWaveInOpened = False

                        Return False
                    End If

                    Me.GCWaveInHandle = GCHandle.Alloc(hWaveIn, GCHandleType.Pinned)
                End If
            End If

            IsWaveInOpened = True

            Return True
        End Function

        ''' <summary>
        ''' Rejects an empty name and the no-device name without touching any state. Returns True
        ''' only when opening, preparing the headers and waveInStart all succeed. Returns False if
        ''' the recorder has already started or if any exception is thrown. Stopped is cleared
        ''' before the thread is launched.
        ''' </summary>
        Public Function Start(ByVal WaveInDeviceName As String) As Boolean
            Try
                If WaveInDeviceName = "장치 없음" Or WaveInDeviceName = "" Then
                    Return False
                End If
                SyncLock Locker
                    If Me.Started = False Then
                        Me.WaveInDeviceName = WaveInDeviceName

                        Me.SamplesPerSecond = SamplesPerSecond
                        Me.BitsPerSample = BitsPerSample
                        Me.Channels = Channels
                        Me.BufferCount = BufferCount
                        Me.BufferSize = BufferSize

                        If OpenWaveIn() Then
                            If CreateWaveInHeaders() Then
                                Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInStart(hWaveIn)

                                If MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                                    IsWaveInStarted = True

                                    Me.Stopped = False
                                    StartThreadRecording()
                                    Return True
                                Else
                                    Return False
                                End If
                            End If
                        End If
                    End If

                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Closes the device first, then sets the event. The thread then wakes, sees Stopped,
        ''' leaves its loop and raises RecordingStopped. Returns False when the recorder was not
        ''' started.
        ''' </summary>
        Public Function [Stop]() As Boolean
            Try
                SyncLock Locker
                    If Me.Started Then
                        Me.Stopped = True
                        IsThreadRecordingRunning = False 'for consecutive calls to stop()

                        CloseWaveIn()
                        AutoResetEventDataRecorded.Set()

                        Return True
                    End If

                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' After waveInStop, the loop resets the device and waits 50 ms while any header is still
        ''' queued, at most 20 times (about one second). This gives the driver time to hand the
        ''' buffers back before they are unpinned. waveInClose then leads to the CLOSE message in
        ''' WaveInProc.
        ''' </summary>
        Private Sub CloseWaveIn()
            Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInStop(hWaveIn)
            Dim WaitCount As Integer = 0

            'This is important for the WinSDK to return all the headers
            While IsAnyWaveInHeaderInState(Module_Sound.WaveHdrFlags.WHDR_INQUEUE) And WaitCount < 20
                MM = Module_Sound.waveInReset(hWaveIn)

                System.Threading.Thread.Sleep(50)
                WaitCount += 1
            End While

            FreeWaveInHeaders()

            MM = Module_Sound.waveInClose(hWaveIn)
        End Sub

        ''' <summary>
        ''' True when any header has every bit of State set in its flags.
        ''' </summary>
        Private Function IsAnyWaveInHeaderInState(ByVal State As Module_Sound.WaveHdrFlags) As Boolean
            For Index As Integer = 0 To WaveInHeaders.Length - 1
                If (WaveInHeaders(Index).dwFlags And State) = State Then
                    Return True
                End If
            Next

            Return False
        End Function

        ''' <summary>
        ''' Called by the waveIn system, not on the UI thread. A DATA message stores the filled
        ''' header and wakes the recording thread; OPEN is ignored. CLOSE clears the flags, frees
        ''' the headers and zeroes hWaveIn, so the next Start opens the device again.
        ''' </summary>
        Private Sub WaveInProc(ByVal hWaveIn As System.IntPtr, ByVal Msg As Module_Sound.WIM_Messages, ByVal dwInstance As IntPtr, ByRef WaveHeader As Module_Sound.WAVEHDR, ByVal lParam As System.IntPtr)
            Select Case Msg
                Case Module_Sound.WIM_Messages.OPEN
                Case Module_Sound.WIM_Messages.DATA
                    IsDataIncomming = True
                    CurrentRecordedHeader = WaveHeader
                    AutoResetEventDataRecorded.Set()
                Case Module_Sound.WIM_Messages.CLOSE
                    IsDataIncomming = False
                    IsWaveInOpened = False
                    AutoResetEventDataRecorded.Set()
                    FreeWaveInHeaders()
                    If Me.GCWaveInHandle.IsAllocated Then
                        Me.GCWaveInHandle.Free()
                    End If
                    Me.hWaveIn = System.IntPtr.Zero
            End Select
        End Sub

        ''' <summary>
        ''' DataRecorded is raised on this thread while Locker is held. Handlers therefore run here
        ''' rather than on the UI thread, and Stop waits until a handler returns. Exceptions inside
        ''' each pass are swallowed, so the loop keeps running.
        ''' </summary>
        Private Sub OnThreadRecording()
            While Me.Started And Not Me.Stopped
                AutoResetEventDataRecorded.WaitOne()
                SyncLock Locker
                    Try
                        If Me.Started = True Then
                            If Not Me.Stopped Then
                                ' A wake-up from Stop falls through because Stopped is checked
                                ' first. A header with no recorded bytes is neither copied nor
                                ' requeued.
                                If CurrentRecordedHeader.dwBytesRecorded > 0 Then
                                    If IsDataIncomming = True Then
                                        Try
                                            Dim Data As Byte() = New Byte(CurrentRecordedHeader.dwBytesRecorded - 1) {}

                                            Copy(CurrentRecordedHeader.lpData, Data, 0, CurrentRecordedHeader.dwBytesRecorded)
                                            RaiseEvent DataRecorded(Data)
                                        Catch
                                        End Try
                                    End If

                                    ' Requeues every header the driver is not holding, including
                                    ' the one just copied, so the driver keeps a supply of empty
                                    ' buffers.
                                    For Index As Integer = 0 To WaveInHeaders.Length - 1
                                        If (WaveInHeaders(Index).dwFlags And Module_Sound.WaveHdrFlags.WHDR_INQUEUE) = 0 Then
                                            Dim MM As Module_Sound.MMRESULT = Module_Sound.waveInAddBuffer(hWaveIn, WaveInHeaders(Index), SizeOf(WaveInHeaders(Index)))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Catch
                    End Try
                End SyncLock
            End While

            ' Clearing these flags under the lock makes Started return False. RecordingStopped is
            ' raised outside the lock, and any exception from its handlers is swallowed.
            SyncLock Locker
                IsWaveInStarted = False
                IsThreadRecordingRunning = False
            End SyncLock

            Try
                RaiseEvent RecordingStopped()
            Catch
            End Try
        End Sub
    End Class

    Partial Private Class Class_Player
        ''' <summary>
        ''' Class_Player plays 16-bit mono PCM through the waveOut API. Open opens the device,
        ''' prepares the headers and starts a thread. WaveOutProc signals AutoResetEventDataPlayed
        ''' each time a buffer finishes, and the thread raises PlayerStopped once nothing is left
        ''' queued. Locker serializes the public methods and each pass of that thread.
        ''' </summary>
        Private Locker As New Object

        Private hWaveOut As IntPtr = System.IntPtr.Zero
        Private WaveOutDeviceName As String = ""
        Private IsWaveOutOpened As Boolean = False
        Private IsThreadPlayWaveOutRunning As Boolean = False
        Private IsClosed As Boolean = False
        Private IsPaused As Boolean = False
        Private IsStarted As Boolean = False

        ''' <summary>
        ''' This format matches Class_Recorder, so audio decoded from a peer plays back at the rate
        ''' it was captured.
        ''' </summary>
        Private SamplesPerSecond As Integer = 8000
        Private BitsPerSample As Integer = 16
        Private Channels As Integer = 1
        Private BufferCount As Integer = 8

        Private WaveOutHeaders As Module_Sound.WAVEHDR()

        ''' <summary>
        ''' The DONE handler in WaveOutProc frees the entry at the index stored in the finished
        ''' header's dwUser.
        ''' </summary>
        Private GCWaveOutHandleBuffers As System.Runtime.InteropServices.GCHandle()
        Private GCWaveOutHandleHeaderArray As System.Runtime.InteropServices.GCHandle
        Private GCWaveOutHandle As System.Runtime.InteropServices.GCHandle

        Private DelegateWaveOutProc As Module_Sound.DelegateWaveOutProc
        Private ThreadPlayWaveOut As System.Threading.Thread
        Private AutoResetEventDataPlayed As New System.Threading.AutoResetEvent(False)

        Public Delegate Sub DelegateStopped()

        Public Event PlayerClosed As DelegateStopped
        Public Event PlayerStopped As DelegateStopped

        Public Sub New()
            DelegateWaveOutProc = AddressOf WaveOutProc
        End Sub

        Public ReadOnly Property Paused() As Boolean
            Get
                Paused = IsPaused
            End Get
        End Property

        Public ReadOnly Property Opened() As Boolean
            Get
                Opened = IsWaveOutOpened
            End Get
        End Property

        ''' <summary>
        ''' True only while the device is open, at least one DONE message has arrived since playback
        ''' began, and some header is still queued.
        ''' </summary>
        Public ReadOnly Property Playing() As Boolean
            Get
                If Me.Opened = False Then Return False
                If Me.IsStarted = False Then Return False

                For Each Header As Module_Sound.WAVEHDR In WaveOutHeaders
                    If IsHeaderInqueue(Header) Then
                        Return True
                    End If
                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Prepares each header and returns True only when all BufferCount headers were prepared.
        ''' The header array is pinned for as long as the headers are in use.
        ''' </summary>
        Private Function CreateWaveOutHeaders() As Boolean
            Dim CreatedHeadersCount As Integer = 0

            ReDim WaveOutHeaders(BufferCount - 1)
            ReDim GCWaveOutHandleBuffers(BufferCount - 1)
            Me.GCWaveOutHandleHeaderArray = System.Runtime.InteropServices.GCHandle.Alloc(WaveOutHeaders, GCHandleType.Pinned)

            For Index As Integer = 0 To BufferCount - 1
                WaveOutHeaders(Index).dwLoops = 0
                WaveOutHeaders(Index).dwUser = System.IntPtr.Zero
                WaveOutHeaders(Index).lpNext = System.IntPtr.Zero
                WaveOutHeaders(Index).reserved = System.IntPtr.Zero

                Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutPrepareHeader(hWaveOut, WaveOutHeaders(Index), SizeOf(WaveOutHeaders(Index)))

                If MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                    CreatedHeadersCount += 1
                End If
            Next

            Return IIf(CreatedHeadersCount = BufferCount, True, False)
        End Function

        ''' <summary>
        ''' Same pattern as the recorder: unprepare each header, free the pinned handles that are
        ''' still allocated, and swallow any exception. Both CloseWaveOut and the CLOSE callback
        ''' reach it.
        ''' </summary>
        Private Sub FreeWaveOutHeaders()
            Try
                If Not WaveOutHeaders Is Nothing Then
                    For Index As Integer = 0 To WaveOutHeaders.Length - 1
                        Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutUnprepareHeader(hWaveOut, WaveOutHeaders(Index), SizeOf(WaveOutHeaders(Index)))

                        If Me.GCWaveOutHandleBuffers(Index).IsAllocated Then
                            Me.GCWaveOutHandleBuffers(Index).Free()
                        End If
                    Next

                    If Me.GCWaveOutHandleHeaderArray.IsAllocated Then
                        Me.GCWaveOutHandleHeaderArray.Free()
                    End If
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Starts at most one thread per run; the flag is set before Start so a second call does
        ''' nothing.
        ''' </summary>
        Private Sub StartThreadPlayWaveOut()
            If Me.IsThreadPlayWaveOutRunning = False Then
                Me.ThreadPlayWaveOut = New System.Threading.Thread(AddressOf OnThreadPlayWaveOut)

                Me.IsThreadPlayWaveOutRunning = True
                Me.ThreadPlayWaveOut.Priority = ThreadPriority.AboveNormal
                Me.ThreadPlayWaveOut.Start()
            End If
        End Sub

        ''' <summary>
        ''' Unlike the recorder, success here is judged by waveOutOpen's return code. The format
        ''' works out to 2-byte blocks and 16000 bytes per second.
        ''' </summary>
        Private Function OpenWaveOut() As Boolean
            If Me.hWaveOut = System.IntPtr.Zero Then
                If Me.IsWaveOutOpened = False Then

                    Dim WaveFormat As Module_Sound.WAVEFORMATEX = Nothing

                    WaveFormat.wFormatTag = 1 'PCM
                    WaveFormat.nChannels = Me.Channels
                    WaveFormat.nSamplesPerSec = Me.SamplesPerSecond
                    WaveFormat.wBitsPerSample = Me.BitsPerSample

                    WaveFormat.nBlockAlign = (WaveFormat.wBitsPerSample * WaveFormat.nChannels) >> 3
                    WaveFormat.nAvgBytesPerSec = WaveFormat.nBlockAlign * WaveFormat.nSamplesPerSec

                    Dim SelectDeviceId As Integer = GetWaveOutDeviceIdByName(WaveOutDeviceName)
                    Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutOpen(hWaveOut, SelectDeviceId, WaveFormat, DelegateWaveOutProc, 0, Fix(Module_Sound.CALLBACK.CALLBACK_FUNCTION))

                    If MM <> Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                        Me.IsWaveOutOpened = False

                        Return False
                    End If

                    Me.GCWaveOutHandle = GCHandle.Alloc(hWaveOut, GCHandleType.Pinned)
                End If
            End If

            Me.IsWaveOutOpened = True

            Return True
        End Function

        ''' <summary>
        ''' Rejects an empty name and the no-device name. Returns False if the player is already
        ''' open, which is why ChangeAudioOut closes it first. BufferCount is clamped to at least 1.
        ''' On success the thread starts and IsClosed is cleared so its loop can run.
        ''' </summary>
        Public Function Open(ByVal WaveOutDeviceName As String) As Boolean
            Try
                If WaveOutDeviceName = "장치 없음" Or WaveOutDeviceName = "" Then
                    Return False
                End If
                SyncLock Locker
                    If Me.Opened = False Then
                        Me.WaveOutDeviceName = WaveOutDeviceName

                        Me.SamplesPerSecond = Me.SamplesPerSecond
                        Me.BitsPerSample = Me.BitsPerSample
                        Me.Channels = Me.Channels
                        Me.BufferCount = Math.Max(Me.BufferCount, 1)

                        If OpenWaveOut() Then
                            If CreateWaveOutHeaders() Then
                                Me.IsClosed = False

                                Me.StartThreadPlayWaveOut()

                                Return True
                            End If
                        End If
                    End If
                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' IsClosed is set first so the thread's loop will end. waveOutReset returns queued
        ''' buffers, and waveOutClose is retried every 50 ms until it reports no error, so this call
        ''' blocks for as long as the device refuses to close. Finally the event wakes the thread,
        ''' which exits and raises PlayerClosed.
        ''' </summary>
        Public Function Close() As Boolean
            Try
                SyncLock Locker
                    If Me.Opened Then
                        Dim MM As Module_Sound.MMRESULT

                        Me.IsClosed = True
                        MM = Module_Sound.waveOutReset(hWaveOut)

                        While Module_Sound.waveOutClose(hWaveOut) <> Module_Sound.MMRESULT.MMSYSERR_NOERROR
                            System.Threading.Thread.Sleep(50)
                        End While

                        Me.IsWaveOutOpened = False
                        Me.AutoResetEventDataPlayed.Set()

                        Return True
                    End If

                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Clears the pause flag, wakes the thread, then resets, unprepares and closes the device.
        ''' The opened flag and the handle are cleared only when the CLOSE message reaches
        ''' WaveOutProc.
        ''' </summary>
        Public Function [Stop]() As Boolean
            Try
                SyncLock Locker
                    If Me.Opened Then
                        Me.IsPaused = False

                        Me.AutoResetEventDataPlayed.Set()
                        Me.CloseWaveOut()

                        Return True
                    End If

                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        Private Sub CloseWaveOut()
            Dim MM As Module_Sound.MMRESULT
            MM = Module_Sound.waveOutReset(hWaveOut)
            FreeWaveOutHeaders()
            MM = Module_Sound.waveOutClose(hWaveOut)
        End Sub

        ''' <summary>
        ''' Pauses only a player that is open and not already paused. IsPaused changes only if
        ''' waveOutPause succeeds, and the event lets the thread re-check its state.
        ''' </summary>
        Public Function StartPause() As Boolean
            Try
                SyncLock Locker
                    If Me.Opened Then
                        If Me.IsPaused = False Then
                            Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutPause(hWaveOut)

                            If MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                                Me.IsPaused = True
                                Me.AutoResetEventDataPlayed.Set()

                                Return True
                            End If
                        End If
                    End If

                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Mirrors StartPause: resumes only a paused player, and clears IsPaused only when
        ''' waveOutRestart succeeds.
        ''' </summary>
        Public Function EndPause() As Boolean
            Try
                SyncLock Locker
                    If Me.Opened Then
                        If Me.IsPaused = True Then
                            Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutRestart(hWaveOut)

                            If MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR Then
                                Me.IsPaused = False
                                Me.AutoResetEventDataPlayed.Set()

                                Return True
                            End If
                        End If
                    End If
                    Return False
                End SyncLock
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns the first header that is prepared but not queued, or -1 when every header is in
        ''' use. With 8 headers where 0 to 2 are queued, the result is 3.
        ''' </summary>
        Private Function GetNextFreeWaveOutHeaderIndex() As Integer
            For Index As Integer = 0 To WaveOutHeaders.Length - 1
                If Me.IsHeaderPrepared(WaveOutHeaders(Index)) Then
                    If Not Me.IsHeaderInqueue(WaveOutHeaders(Index)) Then
                        Return Index
                    End If
                End If
            Next

            Return -1
        End Function

        ''' <summary>
        ''' Both helpers test one flag bit in the header's dwFlags.
        ''' </summary>
        Private Function IsHeaderPrepared(ByVal Header As Module_Sound.WAVEHDR) As Boolean
            Return IIf((Header.dwFlags And Module_Sound.WaveHdrFlags.WHDR_PREPARED) > 0, True, False)
        End Function

        Private Function IsHeaderInqueue(ByVal Header As Module_Sound.WAVEHDR) As Boolean
            Return IIf((Header.dwFlags And Module_Sound.WaveHdrFlags.WHDR_INQUEUE) > 0, True, False)
        End Function

        ''' <summary>
        ''' A DONE message marks playback as started, frees the pinned buffer whose index the header
        ''' carries in dwUser, and wakes the thread. A CLOSE message resets every state flag, frees
        ''' the headers and zeroes hWaveOut, so the next Open opens the device again.
        ''' </summary>
        Private Sub WaveOutProc(ByVal hWaveOut As IntPtr, ByVal Msg As Module_Sound.WOM_Messages, ByVal dwInstance As IntPtr, ByRef WaveHeader As Module_Sound.WAVEHDR, ByVal lParam As IntPtr)
            Select Case Msg
                Case Module_Sound.WOM_Messages.OPEN
                Case Module_Sound.WOM_Messages.DONE
                    Me.IsStarted = True

                    Dim GCHandle As GCHandle = Me.GCWaveOutHandleBuffers(WaveHeader.dwUser)

                    If GCHandle.IsAllocated Then
                        GCHandle.Free()
                    End If

                    Me.AutoResetEventDataPlayed.Set()
                Case Module_Sound.WOM_Messages.CLOSE
                    IsStarted = False
                    Me.IsWaveOutOpened = False
                    Me.IsPaused = False
                    Me.IsClosed = True
                    Me.AutoResetEventDataPlayed.Set()

                    FreeWaveOutHeaders()

                    If Me.GCWaveOutHandle.IsAllocated Then
                        Me.GCWaveOutHandle.Free()
                    End If

                    Me.hWaveOut = System.IntPtr.Zero
            End Select
        End Sub

        ''' <summary>
        ''' Each wake-up takes one pass under Locker. Once playback has started and no header is
        ''' queued any more, the pass clears IsStarted and raises PlayerStopped once for that run of
        ''' audio. It also sets the event again so the loop makes one more pass. After Close ends
        ''' the loop, PlayerClosed is raised outside the lock.
        ''' </summary>
        Private Sub OnThreadPlayWaveOut()

            While Me.Opened And Not Me.IsClosed
                Me.AutoResetEventDataPlayed.WaitOne()
                SyncLock Locker
                    If Me.Opened = True Then
                        If Not Me.IsClosed Then
                            Me.IsThreadPlayWaveOutRunning = True

                            If Me.Playing = False Then
                                If Me.IsStarted Then
                                    Me.IsStarted = False
                                    Try
                                        Me.AutoResetEventDataPlayed.Set()
                                        RaiseEvent PlayerStopped()
                                    Catch
                                    End Try
                                End If
                            End If
                        End If
                    End If
                End SyncLock
            End While

            SyncLock Locker
                Me.IsThreadPlayWaveOutRunning = False
            End SyncLock

            Try
                RaiseEvent PlayerClosed()
            Catch
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' These delegate signatures match the processing methods below, so BeginInvoke can pass the
    ''' event arguments through.
    ''' </summary>
    Private Delegate Sub SocketAccept()
    Private Delegate Sub SocketConnect()
    Private Delegate Sub SocketDataArrival(ByVal Data As String)
    Private Delegate Sub SocketError(ByVal CloseCode As Integer)

    ''' <summary>
    ''' This socket carries only the session with the peer or the relay. Messages to the messenger
    ''' server go through Form_Main.Socket.
    ''' </summary>
    Private WithEvents Socket As New Class_xSocket
    Private WithEvents Recorder As New Class_Recorder
    Private WithEvents Player As New Class_Player

    ''' <summary>
    ''' One header instance is shared by every outgoing audio chunk, so its sequence number and
    ''' timestamp carry over from chunk to chunk. RecordLock guards it in Recorder_DataRecorded.
    ''' </summary>
    Private Packet As New Class_Packet


    Private SocketAcceptProcessDelegate As New SocketAccept(AddressOf SocketAcceptProcess)
    Private SocketConnectProcessDelegate As New SocketConnect(AddressOf SocketConnectProcess)
    Private SocketDataProcessDelegate As New SocketDataArrival(AddressOf SocketDataArrivalProcess)
    Private SocketErrorProcessDelegate As New SocketError(AddressOf SocketErrorProcess)

    ''' <summary>
    ''' Holds a copy of the last remote frame, used by ScreenPanel_Paint and the snapshot menu. It
    ''' is Nothing before the first frame and after an empty frame.
    ''' </summary>
    Private BufferBitmap As Bitmap
    ''' <summary>
    ''' Ready sets this to 0 and Connect sets it to 1. It chooses how SocketErrorProcess reacts to a
    ''' closed connection.
    ''' </summary>
    Private OperationMode As Integer

    Private ConnectMode As Integer '0 P2P연결 1 Messenger Server
    Private RecordLock As New Object '20140428 Add New

    ''' <summary>
    ''' ORs extra bits into the window style and the class style. They take effect only when the
    ''' window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim Params As CreateParams = MyBase.CreateParams

            Params.Style = (Params.Style Or 131072)
            Params.ClassStyle = (Params.ClassStyle Or 8)

            Return Params
        End Get
    End Property

    ''' <summary>
    ''' BeginInvoke queues the work onto the thread that owns the form and returns at once, whatever
    ''' thread raised the socket event. If it throws, for example once the form's handle no longer
    ''' exists, the event is dropped.
    ''' </summary>
    Private Sub Socket_SocketAccept() Handles Socket.SocketAccept
        Try
            Me.BeginInvoke(SocketAcceptProcessDelegate)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketConnect() Handles Socket.SocketConnect
        Try
            Me.BeginInvoke(SocketConnectProcessDelegate)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Arrival messages are queued in the order they come in, so SocketDataArrivalProcess handles
    ''' them in that same order.
    ''' </summary>
    Private Sub Socket_SocketDataArrival(ByVal Data As String) Handles Socket.SocketDataArrival
        Try
            Me.BeginInvoke(SocketDataProcessDelegate, Data)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketClose(ByVal CloseCode As Integer) Handles Socket.SocketClose
        Try
            Me.BeginInvoke(SocketErrorProcessDelegate, CloseCode)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Both the accepting side and the connecting side open the session with the same "AA"
    ''' handshake: the user's own login ID, Chr(2), then the expected peer ID.
    ''' </summary>
    Private Sub SocketAcceptProcess()
        Socket.SendData("AA" & MyInfo.LoginID & Chr(2) & ExtendDestinationID)
    End Sub

    Private Sub SocketConnectProcess()
        Socket.SendData("AA" & MyInfo.LoginID & Chr(2) & ExtendDestinationID)
    End Sub

    ''' <summary>
    ''' In waiting mode, close codes 1 and 2 both end the window. In connecting mode, the first
    ''' timeout on a direct connection switches to the relay server. A timeout while already on the
    ''' relay, or code 2, closes the window. Other codes are ignored.
    ''' </summary>
    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        Select Case OperationMode
            Case 0
                Select Case CloseCode '여기 11시 41분에 다시 수정
                    Case 1 'timeout
                        Me.Close()
                    Case 2
                        Me.Close()
                End Select
            Case 1
                Select Case CloseCode
                    Case 1 'timeout
                        If ConnectMode = 0 Then
                            ConnectMode = 1

                            Label_State.Text = "중계 서버에 연결중 입니다."

                            Socket.Close()
                            Socket.RemoteHost = MessengerServerIP
                            Socket.RemotePort = ExtraServicePortNo
                            Socket.Connect()
                            ' The messenger server is told about the relay session with "SB6": own
                            ' ID, peer ID and GuID, each field followed by Chr(2).
                            Form_Main.Socket.SendData("SB6" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2))
                        Else
                            Me.Close()
                        End If
                    Case 2
                        Me.Close()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Mid is 1-based: the first two characters are skipped, characters 3-4 select the message
    ''' type, and the rest from character 5 is the payload. For example, "xxABpayload" gives Header
    ''' "AB" and Content "payload". Unknown types are ignored.
    ''' </summary>
    Private Sub SocketDataArrivalProcess(ByVal Data As String)
        Dim Header As String = Mid(Data, 3, 2)
        Dim Content As String = Mid(Data, 5)
        Dim SplitContent As String()

        Select Case Header
            ' The peer's handshake must name the ID this window expects, otherwise the window
            ' closes. On a match, the state label is hidden, a frame request is sent, and the
            ' recorder and player are started on the configured devices.
            Case "AA"
                Dim Destination As String
                SplitContent = Split(Content, Chr(2))
                Destination = SplitContent(0)
                '// 여기 10월 5일 12시 추가
                If ExtendDestinationID <> Destination Then
                    Me.Close()
                    Exit Sub
                End If
                '// 여기 10월 5일 12시
                Label_State.Visible = False
                ' The receiver of "AC" ignores its content and answers with "AB" carrying its own
                ' capture.
                Socket.SendData("AC" & Camera.ImageCapture)
                Recorder.Start(EnvironmentInfo.AudioCaptureDevice)
                Player.Open(EnvironmentInfo.AudioOutputDevice)
            Case "AB"
                ' DisplayCamera requests the next frame after drawing this one. Frames therefore
                ' flow in lockstep: one "AC"/"AB" round trip per frame in each direction.
                DisplayCamera(Content)
            Case "AC"
                Socket.SendData("AB" & Camera.ImageCapture)
            Case "BA"
                PlayVoice(Content)
        End Select
    End Sub

    ''' <summary>
    ''' Stop comes first because Start returns False while the recorder is still running.
    ''' </summary>
    Public Sub ChangeAudioIn()
        Recorder.Stop()
        Recorder.Start(EnvironmentInfo.AudioCaptureDevice)
    End Sub

    ''' <summary>
    ''' Close comes first because Open returns False while the player is still open.
    ''' </summary>
    Public Sub ChangeAudioOut()
        Player.Close()
        Player.Open(EnvironmentInfo.AudioOutputDevice)

    End Sub
    ''' <summary>
    ''' Runs on the recorder's thread. Each chunk is converted to mu-law, stamped with the next
    ''' sequence number and timestamp, placed after a 12-byte header, Base64-encoded and sent as
    ''' "BA". Errors drop the chunk silently.
    ''' </summary>
    Private Sub Recorder_DataRecorded(ByVal Data As Byte()) Handles Recorder.DataRecorded
        Try
            SyncLock RecordLock '20140428 Add Right
                Dim Base64 As String
                Dim AudioBytes As Byte() = LinearToMuLaw(Data, 16, 1)
                Dim SendBytes As Byte()
                Try
                    ' The sum is computed as Integer, so 65535 + 1 overflows Convert.ToUInt16, and
                    ' the catch wraps the sequence number to 0.
                    Packet.SequenceNumber = Convert.ToUInt16(Packet.SequenceNumber + 1)
                Catch
                    Packet.SequenceNumber = 0
                End Try

                Try
                    ' The timestamp advances by the payload length. If the sum would leave Int32
                    ' range, the exception resets it to 0.
                    Packet.Timestamp = Convert.ToInt32(Packet.Timestamp + AudioBytes.Length)
                Catch
                    Packet.Timestamp = 0
                End Try

                SendBytes = Packet.ToBytes

                ' An upper bound of 11 + n gives an array of length 12 + n and keeps the header
                ' bytes. A 512-byte payload makes a 524-byte packet with the audio starting at
                ' index 12.
                ReDim Preserve SendBytes(11 + AudioBytes.Length)
                Array.Copy(AudioBytes, 0, SendBytes, 12, AudioBytes.Length)

                Base64 = Convert.ToBase64String(SendBytes)

                Socket.SendData("BA" & Base64)
            End SyncLock '20140428 Add Right
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Convert.FromBase64String throws FormatException on invalid input, and that exception leaves
    ''' this method. A packet without payload is skipped; otherwise its mu-law bytes are expanded to
    ''' 16-bit mono and queued on the player.
    ''' </summary>
    Private Sub PlayVoice(ByVal Data As String)
        Dim AudioString As Byte() = Convert.FromBase64String(Data)
        Dim AudioPacket As New Class_Packet

        AudioPacket.Parse(AudioString)

        If Not AudioPacket.Data Is Nothing Then
            Dim AudioFrameData As Byte() = MulawToLinear(AudioPacket.Data, 16, 1)
            Player.PlayData(AudioFrameData, False)
        End If
    End Sub

    ''' <summary>
    ''' A non-empty payload is decoded from Base64 into a bitmap. A copy is kept in BufferBitmap so
    ''' the stream and the decoded bitmap can be disposed, since a bitmap built from a stream needs
    ''' that stream to stay open. The frame is drawn straight onto ScreenPanel, scaled to the
    ''' panel's size.
    ''' </summary>
    Private Sub DisplayCamera(ByVal Data As String)
        If CStr(Data).Length > 0 Then
            Dim ConvertData As Byte() = Convert.FromBase64String(Data)
            Dim Stream As IO.MemoryStream = New IO.MemoryStream(ConvertData)
            Dim NewBitmap As Bitmap = New Bitmap(Stream)

            If Not BufferBitmap Is Nothing Then
                BufferBitmap.Dispose()
                BufferBitmap = Nothing
            End If

            BufferBitmap = New Bitmap(NewBitmap)

            Dim graphics As System.Drawing.Graphics = Me.ScreenPanel.CreateGraphics()
            graphics.DrawImage(NewBitmap, 0, 0, Me.ScreenPanel.Width, Me.ScreenPanel.Height)
            graphics.Dispose()

            Stream.Dispose()
            NewBitmap.Dispose()

        Else
            ' An empty frame clears the display only if a frame had been shown: it drops the
            ' buffer, outlines the panel and restores the panel's background image.
            If Not BufferBitmap Is Nothing Then
                BufferBitmap.Dispose()
                BufferBitmap = Nothing

                Dim Graphics As System.Drawing.Graphics = Me.ScreenPanel.CreateGraphics()
                Graphics.DrawRectangle(Pens.Black, 0, 0, ScreenPanel.Width, ScreenPanel.Height)
                Graphics.Dispose()

                Me.ScreenPanel.BackgroundImage = Resource_Messenger.화상채팅_배경
            End If
        End If
        ' Both branches end by waiting 50 ms and then asking the peer for its next frame. Each
        ' frame round trip therefore lasts at least 50 ms.
        Delay(50)
        Socket.SendData("AC" & Camera.ImageCapture)
    End Sub

    ''' <summary>
    ''' Busy-waits while pumping messages with DoEvents. Queued socket messages and UI events run
    ''' inside the wait, so DisplayCamera and the other handlers can be re-entered. The loop ends
    ''' once strictly more than DelayTime milliseconds have passed.
    ''' </summary>
    Public Sub Delay(ByVal DelayTime As Single)
        Dim CurrentTime As Date = Now

        Do Until Now.Subtract(CurrentTime).TotalMilliseconds > DelayTime
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Dragging with the left button on the title moves the borderless window through ControlDrag.
    ''' The title bar image below does the same.
    ''' </summary>
    Private Sub Label_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ControlDrag(CInt(Me.Handle))
        End If
    End Sub

    Private Sub PictureBox_Title_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ControlDrag(CInt(Me.Handle))
        End If
    End Sub

    ''' <summary>
    ''' The close button switches images for pressed (3), hover (2) and normal (1). On release it
    ''' restores the normal image and closes the form.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        Me.PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseHover
        Me.PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' The minimize button uses the same image states; releasing it minimizes the form.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        Me.PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox_Min.MouseHover
        Me.PictureBox_Min.Image = Resource_Messenger.최소화2

    End Sub

    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1

    End Sub

    Private Sub PictureBox_Min_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Audio capture, playback and the camera are stopped before the session is reported to the
    ''' messenger server with "SB4" and the socket is closed. The shared session globals are then
    ''' cleared so a new video session can start, and the form disposes itself.
    ''' </summary>
    Private Sub Form_Video_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Recorder.Stop()
        Player.Close()
        Camera.Stop()
        Form_Main.Socket.SendData("SB4" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2))
        Socket.Close()
        IsVideoAudio = False
        ExtendDestinationID = ""
        ExtendGuID = ""
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The always-on-top state comes from the saved settings. The window starts compact at 320x316,
    ''' showing only the remote view. The user's own preview is a 74x52 inset in the lower right of
    ''' the remote view, at (239, 232).
    ''' </summary>
    Private Sub Form_Video_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        MainMenu_항상위.Checked = Me.TopMost

        Me.Label_Title.Parent = Me.PictureBox_Title '메뉴에 투명도 적용받도록 하기 위해서.

        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)

        Me.Width = 320
        Me.Height = 316
        Me.MyPanel.Left = 239
        Me.MyPanel.Top = 232
        Me.MyPanel.Width = 74
        Me.MyPanel.Height = 52

        With Packet
            .Version = 2
            .Padding = False
            .Extension = False
            .CSRCCount = 0
            .Marker = False
            .PayloadType = 0
            ' Random(0) uses a fixed seed, so these starting values are the same on every run.
            ' Next(65535) returns 0 to 65534, which fits in UInt16; Next returns a non-negative
            ' Integer.
            .SequenceNumber = Convert.ToUInt16(New Random(0).Next(65535))
            .Timestamp = Convert.ToInt32(New Random(0).Next)
            .SourceId = 0

        End With
    End Sub

    ''' <summary>
    ''' The waiting side listens on a port from GetPortNo. It reports the session to the messenger
    ''' server with "SB5", with the port as the last field, so the peer can connect to it.
    ''' </summary>
    Public Sub Ready()
        OperationMode = 0
        Label_State.Text = "대상 컴퓨터 연결을 대기중 입니다."
        Socket.LocalPort = GetPortNo()
        Socket.Listen()
        Form_Main.Socket.SendData("SB5" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2) & Socket.LocalPort)
    End Sub

    ''' <summary>
    ''' The port is field index 4 of the Chr(2)-separated data, and the host is the peer's
    ''' PrivateUserIP. ConnectMode 0 lets a first timeout fall back to the relay server once.
    ''' </summary>
    Public Sub Connect(ByVal Data As String)
        Dim SplitData As String() = Split(Data, Chr(2))

        OperationMode = 1
        ConnectMode = 0
        Label_State.Text = "대상 컴퓨터에 연결중 입니다."
        Socket.Close()
        Socket.RemoteHost = GetUserInfo(ExtendDestinationID).PrivateUserIP
        Socket.RemotePort = SplitData(4)
        Socket.Connect()

    End Sub

    ''' <summary>
    ''' Switches the socket to the relay server without changing ConnectMode and without sending
    ''' "SB6".
    ''' </summary>
    Public Sub ChangeConnect()
        Socket.Close()
        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = ExtraServicePortNo
        Socket.Connect()
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub MainMenu_홈페이지가기_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Process.Start("http://www.soltato.com")

    End Sub

    Private Sub MainMenu_창닫기_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_창닫기.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the check, applies it to TopMost and passes the new state to SetAlwaysOnTop.
    ''' </summary>
    Private Sub MainMenu_항상위_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_항상위.Click
        MainMenu_항상위.Checked = Not (MainMenu_항상위.Checked)

        If MainMenu_항상위.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        SetAlwaysOnTop(MainMenu_항상위.Checked)
    End Sub

    ''' <summary>
    ''' Opens the settings dialog only if it is not already showing, selecting tab index 4 before
    ''' showing it modally over this window.
    ''' </summary>
    Private Sub MainMenu_환경설정_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(4)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' The camera starts only when a capture device is configured, meaning the name is neither
    ''' empty nor the no-device name.
    ''' </summary>
    Private Sub Form_Video_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If EnvironmentInfo.VideoCaptureDevice <> "장치 없음" And EnvironmentInfo.VideoCaptureDevice <> "" Then
            Camera.Start()
        End If
        Me.BringToFront()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Repaints the last remote frame scaled to the panel. With no frame, nothing is drawn and the
    ''' panel's background image stays visible.
    ''' </summary>
    Private Sub ScreenPanel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ScreenPanel.Paint
        If (BufferBitmap Is Nothing) Then
            Exit Sub
        End If

        Dim Graphics As System.Drawing.Graphics = Me.ScreenPanel.CreateGraphics()
        Graphics.DrawImage(BufferBitmap, 0, 0, Me.ScreenPanel.Width, Me.ScreenPanel.Height)

        Graphics.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the last remote frame as a JPEG named "Chat_" plus a 14-digit yyyyMMddHHmmss
    ''' timestamp in the receive folder, written through a file stream, which opens the path as the
    ''' program's other files do. It does nothing when there is no frame, and save errors are
    ''' swallowed.
    ''' </summary>
    Private Sub MainMenu_이미지저장_Click(sender As Object, e As System.EventArgs) Handles MainMenu_이미지저장.Click
        If Not BufferBitmap Is Nothing Then
            Try
                Using Stream As New IO.FileStream(EnvironmentInfo.FileReceivePath + "\Chat_" + Format(Now, "yyyyMMddHHmmss") + ".Jpg", IO.FileMode.Create)
                    BufferBitmap.Save(Stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The folder is created first so Process.Start opens a folder that exists; errors are
    ''' swallowed.
    ''' </summary>
    Private Sub MainMenu_받은파일폴더열기_Click(sender As Object, e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            Process.Start(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' When checked, the window widens to 642 and the preview becomes a full 320x240 view beside
    ''' the remote one. When unchecked, the compact layout from Form_Video_Load returns.
    ''' Camera.VideoResize is called only after the panel has its new bounds.
    ''' </summary>
    Private Sub MainMenu_내영상크게보기_Click(sender As Object, e As System.EventArgs) Handles MainMenu_내영상크게보기.Click
        MainMenu_내영상크게보기.Checked = Not (MainMenu_내영상크게보기.Checked)

        If MainMenu_내영상크게보기.Checked = True Then
            Me.Width = 642
            Me.Height = 316
            Me.MyPanel.Left = 320
            Me.MyPanel.Top = 49
            Me.MyPanel.Width = 320
            Me.MyPanel.Height = 240
        Else
            Me.Width = 320
            Me.Height = 316
            MyPanel.Left = 239
            MyPanel.Top = 232
            Me.MyPanel.Width = 74
            Me.MyPanel.Height = 52
        End If
        Camera.VideoResize()
    End Sub

    ''' <summary>
    ''' Turning the preview off forces the compact size, moves the panel off-screen to (-100, -100)
    ''' and disables the large-view option. Turning it back on restores the corner position, where
    ''' the panel is still 74x52 from hiding, and re-enables that option.
    ''' </summary>
    Private Sub MainMenu_내영상보기_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_내영상보기.Click
        MainMenu_내영상보기.Checked = Not (MainMenu_내영상보기.Checked)

        If MainMenu_내영상보기.Checked Then
            MyPanel.Left = 239
            MyPanel.Top = 232
            MainMenu_내영상크게보기.Enabled = True
            Camera.VideoResize()
        Else
            Me.Width = 320
            Me.Height = 316
            MyPanel.Left = -100
            MyPanel.Top = -100
            Me.MyPanel.Width = 74
            Me.MyPanel.Height = 52
            MainMenu_내영상크게보기.Checked = False
            MainMenu_내영상크게보기.Enabled = False
        End If

    End Sub

End Class
