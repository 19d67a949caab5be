Partial Public Class Form_Video

    Partial Private Class Class_Player
        ''' <summary>
        ''' Queues one block of 16-bit PCM on the next free header: the block is pinned, its index
        ''' goes into dwUser so that the DONE message in WaveOutProc frees it, and waveOutWrite plays
        ''' it. With IsWait False a block is dropped when every header is still queued.
        ''' </summary>
        Public Function PlayData(ByVal Data As Byte(), ByVal IsWait As Boolean) As Boolean
            Try
                Dim Index As Integer = -1

                Do
                    SyncLock Locker
                        If Me.Opened = False Or Me.IsClosed Then Return False

                        Index = GetNextFreeWaveOutHeaderIndex()

                        If Index >= 0 Then
                            Me.GCWaveOutHandleBuffers(Index) = GCHandle.Alloc(Data, GCHandleType.Pinned)

                            WaveOutHeaders(Index).lpData = Me.GCWaveOutHandleBuffers(Index).AddrOfPinnedObject
                            WaveOutHeaders(Index).dwBufferLength = Data.Length
                            WaveOutHeaders(Index).dwUser = New IntPtr(Index)

                            Dim MM As Module_Sound.MMRESULT = Module_Sound.waveOutWrite(hWaveOut, WaveOutHeaders(Index), Marshal.SizeOf(WaveOutHeaders(Index)))

                            Return IIf(MM = Module_Sound.MMRESULT.MMSYSERR_NOERROR, True, False)
                        End If
                    End SyncLock

                    If Not IsWait Then Return False
                    System.Threading.Thread.Sleep(10)
                Loop
            Catch
                Return False
            End Try
        End Function
    End Class

End Class
