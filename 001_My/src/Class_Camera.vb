Imports System.Runtime.InteropServices
Imports DirectShowLib

Public Class Class_Camera

    ''' <summary>
    ''' Set to True only after Start has built and run the graph, and cleared by Stop or a failed
    ''' Start. VideoResize reads it through Camera to decide whether a video window exists to
    ''' reposition.
    ''' </summary>
    Public IsPlaying As Boolean = False

    ''' <summary>
    ''' Its filter graph is set to GraphBuilder in SetupGraph. GetStreamConfig relies on that when
    ''' it looks up the capture pin's format interface.
    ''' </summary>
    Private CaptureGraph As ICaptureGraphBuilder2

    ''' <summary>
    ''' SetupGraph assigns MediaControl, MediaEvent and VideoWindow from this same graph object, so
    ''' all four fields are views of one COM object.
    ''' </summary>
    Private GraphBuilder As IGraphBuilder
    Private MediaControl As IMediaControl
    Private MediaEvent As IMediaEvent

    ''' <summary>
    ''' Capture device bound by its friendly name from EnvironmentInfo. GetCameraResolution uses
    ''' its own local of the same name while it probes another device.
    ''' </summary>
    Private VideoCapture As IBaseFilter
    Private SmartTee As IBaseFilter
    Private AVIDecompressor As IBaseFilter
    Private AVIDecompressorC As IBaseFilter
    Private ColorSpaceConverter As IBaseFilter
    Private ColorSpaceConverterC As IBaseFilter
    Private VideoRenderer As IBaseFilter
    Private VideoWindow As IVideoWindow

    ''' <summary>
    ''' SampleGrabberIn and SampleGrabber refer to one grabber object: its grabber interface here
    ''' and its filter interface below.
    ''' </summary>
    Private SampleGrabberIn As ISampleGrabber
    Private SampleGrabber As IBaseFilter

    ''' <summary>
    ''' Filled from the media type the grabber actually connected with, not from the requested
    ''' resolution. ImageCapture needs these to lay out the RGB24 buffer.
    ''' </summary>
    Private VideoWidth As Integer
    Private VideoHeight As Integer

    ''' <summary>
    ''' Releases every COM field and sets it to Nothing, so Start can build a fresh graph. Each
    ''' release is in its own Try because fields may already be Nothing, and several fields share
    ''' one object; errors are ignored so that every field still gets cleared.
    ''' </summary>
    Public Sub InitializeGraph()
        Try : Marshal.ReleaseComObject(GraphBuilder) : Catch : End Try
        Try : Marshal.ReleaseComObject(MediaControl) : Catch : End Try
        Try : Marshal.ReleaseComObject(MediaEvent) : Catch : End Try
        Try : Marshal.ReleaseComObject(CaptureGraph) : Catch : End Try
        Try : Marshal.ReleaseComObject(VideoCapture) : Catch : End Try
        Try : Marshal.ReleaseComObject(SmartTee) : Catch : End Try
        Try : Marshal.ReleaseComObject(AVIDecompressor) : Catch : End Try
        Try : Marshal.ReleaseComObject(AVIDecompressorC) : Catch : End Try
        Try : Marshal.ReleaseComObject(ColorSpaceConverter) : Catch : End Try
        Try : Marshal.ReleaseComObject(ColorSpaceConverterC) : Catch : End Try
        Try : Marshal.ReleaseComObject(VideoRenderer) : Catch : End Try
        Try : Marshal.ReleaseComObject(VideoWindow) : Catch : End Try
        Try : Marshal.ReleaseComObject(SampleGrabber) : Catch : End Try
        Try : Marshal.ReleaseComObject(SampleGrabberIn) : Catch : End Try

        GraphBuilder = Nothing
        MediaControl = Nothing
        MediaEvent = Nothing
        CaptureGraph = Nothing
        VideoCapture = Nothing
        SmartTee = Nothing
        AVIDecompressor = Nothing
        AVIDecompressorC = Nothing
        ColorSpaceConverter = Nothing
        ColorSpaceConverterC = Nothing
        VideoRenderer = Nothing
        VideoWindow = Nothing
        SampleGrabber = Nothing
        SampleGrabberIn = Nothing
    End Sub

    ''' <summary>
    ''' Returns True with the preview running inside Form_Video.MyPanel. Returns False after
    ''' clearing everything again if any setup step failed, so a failed Start leaves no half-built
    ''' graph.
    ''' </summary>
    Public Function Start() As Boolean
        InitializeGraph()

        If SetupGraph() Then
            MediaControl.Run()

            IsPlaying = True

            Return True
        Else
            IsPlaying = False

            InitializeGraph()

            Return False
        End If
    End Function

    ''' <summary>
    ''' Stops the graph and detaches the video window from the panel, but keeps the COM objects. The
    ''' next Start releases them through InitializeGraph.
    ''' </summary>
    Public Sub [Stop]()
        If Not MediaControl Is Nothing Then
            MediaControl.StopWhenReady()
        End If

        If Not VideoWindow Is Nothing Then
            Try
                VideoWindow.put_Visible(OABool.False)
                VideoWindow.put_Owner(IntPtr.Zero)
            Catch
            End Try
        End If

        IsPlaying = False
    End Sub

    ''' <summary>
    ''' Builds the preview chain capture → Smart Tee preview pin → AVI decompressor → sample grabber
    ''' (RGB24 only) → colour converter → renderer. Any negative HRESULT or exception returns False.
    ''' </summary>
    Private Function SetupGraph() As Boolean
        Dim hr As Integer

        Try
            GraphBuilder = New FilterGraph
            MediaControl = GraphBuilder
            MediaEvent = GraphBuilder

            SampleGrabberIn = New SampleGrabber

            CaptureGraph = New CaptureGraphBuilder2

            ' The capture graph builder must be bound to this graph before GetStreamConfig can
            ' find interfaces on filters in it.
            hr = CaptureGraph.SetFiltergraph(GraphBuilder)
            If hr < 0 Then Return False

            VideoCapture = CreateFilter(FilterCategory.VideoInputDevice, EnvironmentInfo.VideoCaptureDevice)
            hr = GraphBuilder.AddFilter(VideoCapture, EnvironmentInfo.VideoCaptureDevice)
            If hr < 0 Then Return False

            ' The resolution is applied before any pin is connected, because the capture pin's
            ' format is fixed once it connects. For example, "640 x 480" splits on "x" into "640 "
            ' and " 480", which trim to 640 and 480. That matches the text GetCameraResolution
            ' writes into the list.
            If EnvironmentInfo.Resolution <> "" And EnvironmentInfo.Resolution <> "기본값" Then
                Dim Resolution() As String = Split(EnvironmentInfo.Resolution, "x")

                Dim Width As Integer = CInt(Trim(Resolution(0)))
                Dim Height As Integer = CInt(Trim(Resolution(1)))

                SetCameraResolution(Width, Height)
            End If

            SmartTee = New SmartTee
            hr = GraphBuilder.AddFilter(SmartTee, "Smart Tee")
            If hr < 0 Then Return False

            ' The grabber accepts only RGB24 video with a VideoInfo header. The upstream
            ' decompressor therefore has to produce that format, and ImageCapture depends on it
            ' being 3 bytes per pixel.
            Dim GrabberMediaType As New AMMediaType
            With GrabberMediaType
                .majorType = MediaType.Video
                .subType = MediaSubType.RGB24
                .formatType = FormatType.VideoInfo
            End With

            hr = SampleGrabberIn.SetMediaType(GrabberMediaType)
            If hr < 0 Then Return False

            SampleGrabber = SampleGrabberIn
            hr = GraphBuilder.AddFilter(SampleGrabber, "SampleGrabber")
            If hr < 0 Then Return False

            AVIDecompressor = New AVIDec
            hr = GraphBuilder.AddFilter(AVIDecompressor, "AVI Decompressor")
            If hr < 0 Then Return False

            AVIDecompressorC = New AVIDec
            hr = GraphBuilder.AddFilter(AVIDecompressorC, "AVI Decompressor")
            If hr < 0 Then Return False

            ColorSpaceConverter = New Colour
            hr = GraphBuilder.AddFilter(ColorSpaceConverter, "Color Space Converter")
            If hr < 0 Then Return False

            ColorSpaceConverterC = New Colour
            hr = GraphBuilder.AddFilter(ColorSpaceConverterC, "Color Space Converter")
            If hr < 0 Then Return False

            ' The renderer is the video mixing renderer (CLSID B87BEB7B-8D29-423F-AE4D-6582C10175AC),
            ' and its input pin is looked up by the name "VMR Input0" below.
            VideoRenderer = New VideoMixingRenderer
            hr = GraphBuilder.AddFilter(VideoRenderer, "Video Renderer")
            If hr < 0 Then Return False

            ' Pins are found by exact name through GetPin. If a name is missing, Nothing is passed
            ' to ConnectDirect, and the failure or exception ends setup with False.
            hr = GraphBuilder.ConnectDirect(GetPin(VideoCapture, "캡쳐"), GetPin(SmartTee, "Input"), Nothing)
            If hr < 0 Then Return False

            hr = GraphBuilder.ConnectDirect(GetPin(SmartTee, "Preview"), GetPin(AVIDecompressor, "XForm In"), Nothing)
            If hr < 0 Then Return False

            hr = GraphBuilder.ConnectDirect(GetPin(AVIDecompressor, "XForm Out"), GetPin(SampleGrabber, "Input"), Nothing)
            If hr < 0 Then Return False

            hr = GraphBuilder.ConnectDirect(GetPin(SampleGrabber, "Output"), GetPin(ColorSpaceConverter, "Input"), Nothing)
            If hr < 0 Then Return False

            hr = GraphBuilder.ConnectDirect(GetPin(ColorSpaceConverter, "XForm Out"), GetPin(VideoRenderer, "VMR Input0"), Nothing)
            If hr < 0 Then Return False

            ' Makes the renderer's window a clipped child of the panel and fills the panel.
            ' VideoResize repeats these three calls when the panel changes size.
            VideoWindow = GraphBuilder
            VideoWindow.put_Owner(Form_Video.MyPanel.Handle)
            VideoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipSiblings)
            VideoWindow.SetWindowPosition(0, 0, Form_Video.MyPanel.Width, Form_Video.MyPanel.Height)

            ' Reads back the negotiated format to learn the real frame size. The returned format
            ' block is freed right after the header is copied.
            SampleGrabberIn.GetConnectedMediaType(GrabberMediaType)

            Dim Header As VideoInfoHeader = Marshal.PtrToStructure(GrabberMediaType.formatPtr, GetType(VideoInfoHeader))

            VideoWidth = Header.BmiHeader.Width
            VideoHeight = Header.BmiHeader.Height
            DsUtils.FreeAMMediaType(GrabberMediaType)

            ' Without buffering, GetCurrentBuffer would have no frame copy for ImageCapture to
            ' read.
            SampleGrabberIn.SetBufferSamples(True)

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the settings dialog for the device named in ComboBox1 using a separate filter
    ''' instance, not the preview graph's. Empty text and the "장치 없음" entry are skipped.
    ''' </summary>
    Public Sub DisplaySettingPage()
        If Form_Setting.ComboBox1.Text <> "" And Form_Setting.ComboBox1.Text <> "장치 없음" Then
            Dim Temp As IBaseFilter = CreateFilter(FilterCategory.VideoInputDevice, Form_Setting.ComboBox1.Text)

            DisplayPropertyPage(Temp)

            Try : Marshal.ReleaseComObject(Temp) : Catch : End Try

            Temp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Walks the filter's pins one at a time and returns the first whose name matches exactly, or
    ''' Nothing when none does. The comparison is case-sensitive, so it depends on the names the
    ''' filter reports.
    ''' </summary>
    Private Function GetPin(ByVal Filter As IBaseFilter, ByVal Pinname As String) As IPin
        Dim PinEnum As IEnumPins = Nothing
        Filter.EnumPins(PinEnum)

        Dim Fetched As IntPtr = Marshal.AllocCoTaskMem(4)
        Dim Pins(0) As IPin

        While PinEnum.Next(1, Pins, Fetched) = 0
            Dim Info As New PinInfo

            Pins(0).QueryPinInfo(Info)

            If Info.name = Pinname Then
                DsUtils.FreePinInfo(Info)
                Marshal.FreeCoTaskMem(Fetched)
                Try : Marshal.ReleaseComObject(PinEnum) : Catch : End Try

                Return Pins(0)
            End If

            DsUtils.FreePinInfo(Info)
            Try : Marshal.ReleaseComObject(Pins(0)) : Catch : End Try
        End While

        Marshal.FreeCoTaskMem(Fetched)
        Try : Marshal.ReleaseComObject(PinEnum) : Catch : End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Prefers the filter's own property pages. If the filter has none, it falls back to the VfW
    ''' compressor configuration dialog. If the filter has neither, nothing is shown.
    ''' </summary>
    Private Sub DisplayPropertyPage(ByVal Dev As IBaseFilter)
        Dim hr As Integer = 0

        Dim SpecifyPropertyPages As ISpecifyPropertyPages = TryCast(Dev, ISpecifyPropertyPages)

        If SpecifyPropertyPages Is Nothing Then
            Dim AMVfwCompressDialogs As IAMVfwCompressDialogs = TryCast(Dev, IAMVfwCompressDialogs)

            If Not AMVfwCompressDialogs Is Nothing Then
                hr = AMVfwCompressDialogs.ShowDialog(VfwCompressDialogs.Config, IntPtr.Zero)

                Exit Sub
            End If
        Else
            Dim FilterInfo As New FilterInfo
            hr = Dev.QueryFilterInfo(FilterInfo)

            Dim Caua As DsCAUUID
            hr = SpecifyPropertyPages.GetPages(Caua)

            ' Pages offered by the first output pin are appended to the filter's pages, so one
            ' frame shows both.
            Dim CapPin As IPin = DsFindPin.ByDirection(Dev, PinDirection.Output, 0)

            Dim SppCap As ISpecifyPropertyPages = TryCast(CapPin, ISpecifyPropertyPages)

            If Not SppCap Is Nothing Then
                Dim Cauuc As DsCAUUID

                hr = SppCap.GetPages(Cauuc)
                If Cauuc.cElems > 0 Then
                    Dim PinfilterPages As IntPtr
                    Dim PageSize As Integer = Marshal.SizeOf(GetType(Guid))

                    ' Merges the two GUID arrays into one buffer. For example, 2 filter pages and
                    ' 1 pin page at 16 bytes per GUID give a 48-byte buffer, with the filter's 32
                    ' bytes copied first and the pin's 16 bytes at offset 32.
                    PinfilterPages = Marshal.AllocCoTaskMem((Caua.cElems + Cauuc.cElems) * PageSize)

                    For i As Integer = 0 To Caua.cElems * PageSize - 1
                        Marshal.WriteByte(PinfilterPages, i, Marshal.ReadByte(Caua.pElems, i))
                    Next

                    For i As Integer = 0 To Cauuc.cElems * PageSize - 1
                        Marshal.WriteByte(PinfilterPages, i + Caua.cElems * PageSize, Marshal.ReadByte(Cauuc.pElems, i))
                    Next

                    Marshal.FreeCoTaskMem(Caua.pElems)
                    Marshal.FreeCoTaskMem(Cauuc.pElems)

                    ' Caua now owns the merged buffer, which is freed after the property frame
                    ' returns.
                    Caua.pElems = PinfilterPages
                    Caua.cElems = Caua.cElems + Cauuc.cElems
                End If
            End If

            If Not CapPin Is Nothing Then
                Marshal.ReleaseComObject(CapPin)
            End If

            Dim CapObj As Object = Dev
            ' The frame is owned by Form_Main's window and shows the one filter with all collected
            ' page CLSIDs, titled with the filter's name.
            hr = OleCreatePropertyFrame(Form_Main.Handle, 0, 0, FilterInfo.achName, 1, CapObj, Caua.cElems, Caua.pElems, 0, 0, IntPtr.Zero)

            Marshal.FreeCoTaskMem(Caua.pElems)

            Marshal.ReleaseComObject(SpecifyPropertyPages)

            ' QueryFilterInfo hands back a reference to the containing graph when there is one,
            ' and that reference has to be released here.
            If Not FilterInfo.pGraph Is Nothing Then
                Marshal.ReleaseComObject(FilterInfo.pGraph)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the first device in the category whose friendly name compares equal, so of two devices
    ''' with the same name only the first can be chosen. It returns Nothing when no name matches or
    ''' the bind throws.
    ''' </summary>
    Private Function CreateFilter(ByVal Category As Guid, ByVal FriendlyName As String) As IBaseFilter
        Dim Result As Object = Nothing
        Dim Filter As Guid = GetType(IBaseFilter).GUID

        For Each Device As DsDevice In DsDevice.GetDevicesOfCat(Category)
            If Device.Name.CompareTo(FriendlyName) = 0 Then
                Try
                    Device.Mon.BindToObject(Nothing, Nothing, Filter, Result)
                Catch
                End Try

                Exit For
            End If
        Next

        Return DirectCast(Result, IBaseFilter)
    End Function

    ''' <summary>
    ''' Copies the grabber's latest frame and returns it as Base64 JPEG text. It returns "" when no
    ''' frame is buffered yet or any step fails, including when Start has not succeeded.
    ''' </summary>
    Public Function ImageCapture() As String
        Dim BufferSize As Integer
        Dim MemoryStream As New System.IO.MemoryStream

        Try
            ' With a null pointer this call only reports the buffer size needed. The second call
            ' below copies the frame.
            SampleGrabberIn.GetCurrentBuffer(BufferSize, IntPtr.Zero)

            If BufferSize < 1 Then Return ""

            Dim BufferData As IntPtr = Marshal.AllocCoTaskMem(BufferSize)
            SampleGrabberIn.GetCurrentBuffer(BufferSize, BufferData)

            Application.DoEvents()

            ' The RGB24 frame is stored bottom-up, so the bitmap's top row is copied from the last
            ' row of the frame, and each next row from 3 × VideoWidth bytes before it. For example,
            ' at 640x480 the size is 921600 and the top row starts at 921600-1920 = 919680. This
            ' assumes rows have no padding beyond 3 × VideoWidth bytes.
            Dim FrameData(BufferSize - 1) As Byte
            Marshal.Copy(BufferData, FrameData, 0, BufferSize)
            Dim BitmapImage As New Bitmap(VideoWidth, VideoHeight, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim BitmapData As System.Drawing.Imaging.BitmapData = BitmapImage.LockBits(New Rectangle(0, 0, VideoWidth, VideoHeight), System.Drawing.Imaging.ImageLockMode.WriteOnly, BitmapImage.PixelFormat)
            For Row As Integer = 0 To VideoHeight - 1
                Marshal.Copy(FrameData, BufferSize - 3 * VideoWidth * (Row + 1), BitmapData.Scan0 + Row * BitmapData.Stride, 3 * VideoWidth)
            Next
            BitmapImage.UnlockBits(BitmapData)
            BitmapImage.Save(MemoryStream, System.Drawing.Imaging.ImageFormat.Jpeg)
            BitmapImage.Dispose()

            Marshal.FreeCoTaskMem(BufferData)

            Dim CaptureName As String = Convert.ToBase64String(MemoryStream.ToArray)

            Return CaptureName
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reattaches the video window and fits it to the panel's current size. It does this only while
    ''' Camera reports playing, because otherwise GraphBuilder may be Nothing.
    ''' </summary>
    Public Sub VideoResize()
        If Camera.IsPlaying = True Then
            VideoWindow = GraphBuilder
            VideoWindow.put_Owner(Form_Video.MyPanel.Handle)
            VideoWindow.put_WindowStyle(WindowStyle.Child Or WindowStyle.ClipSiblings)
            VideoWindow.SetWindowPosition(0, 0, Form_Video.MyPanel.Width, Form_Video.MyPanel.Height)
        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox2 for the named device. The "기본값" entry always goes first, then one "W x H"
    ''' entry per single-plane capability. Repeated sizes are not merged, and index 0 is selected.
    ''' </summary>
    Public Sub GetCameraResolution(ByVal VideoCaptureName As String)
        ' These locals shadow the fields of the same name, so probing builds a throwaway graph and
        ' does not replace the preview graph's builder objects.
        Dim CaptureGraph As ICaptureGraphBuilder2 = Nothing
        Dim GraphBuilder As IGraphBuilder = Nothing
        Dim VideoCapture As IBaseFilter = Nothing

        Dim Capabilities As Integer
        Dim Size As Integer
        Dim hr As Integer
        Dim i As Integer

        Dim VideoStreamConfigType As Guid = GetType(IAMStreamConfig).GUID
        Dim VideoStreamConfig As IAMStreamConfig = Nothing

        Dim com As Object = Nothing

        Try
            Form_Setting.ComboBox2.Items.Add("기본값")

            GraphBuilder = New FilterGraph
            CaptureGraph = New CaptureGraphBuilder2

            hr = CaptureGraph.SetFiltergraph(GraphBuilder)

            If hr = 0 Then
                ' This assigns the local above, so the device reference held for the preview
                ' graph is left as it is.
                VideoCapture = CreateFilter(FilterCategory.VideoInputDevice, VideoCaptureName)
                hr = GraphBuilder.AddFilter(VideoCapture, VideoCaptureName)

                If hr = 0 Then
                    hr = CaptureGraph.FindInterface(PinCategory.Capture, MediaType.Video, VideoCapture, VideoStreamConfigType, com)

                    If hr = 0 Then
                        If Not com Is Nothing Then
                            VideoStreamConfig = TryCast(com, IAMStreamConfig)

                            hr = VideoStreamConfig.GetNumberOfCapabilities(Capabilities, Size)

                            If hr = 0 Then
                                If Capabilities > 0 Then
                                    For i = 0 To Capabilities - 1
                                        Dim AMMediaType As New AMMediaType
                                        Dim Info As IntPtr = IntPtr.Zero

                                        Info = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(VideoStreamConfigCaps)))

                                        Dim Capbility As New VideoStreamConfigCaps
                                        ' Each capability's media type carries a VideoInfoHeader
                                        ' whose bitmap header gives the frame size shown in the
                                        ' list.
                                        hr = VideoStreamConfig.GetStreamCaps(i, AMMediaType, Info)

                                        If hr = 0 Then
                                            Capbility = Marshal.PtrToStructure(Info, GetType(VideoStreamConfigCaps))

                                            Dim Header As New VideoInfoHeader
                                            Marshal.PtrToStructure(AMMediaType.formatPtr, Header)

                                            With Header.BmiHeader
                                                If .Planes = 1 Then
                                                    Form_Setting.ComboBox2.Items.Add(.Width & " x " & .Height)
                                                End If
                                            End With

                                            DsUtils.FreeAMMediaType(AMMediaType)
                                        End If

                                        Marshal.FreeCoTaskMem(Info)
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch
        End Try

        If Form_Setting.ComboBox2.Items.Count > 0 Then
            Form_Setting.ComboBox2.SelectedIndex = 0
            Form_Setting.ComboBox2.Enabled = True
        Else
            Form_Setting.ComboBox2.Enabled = False
        End If

        Try : Marshal.ReleaseComObject(GraphBuilder) : Catch : End Try
        Try : Marshal.ReleaseComObject(CaptureGraph) : Catch : End Try
        Try : Marshal.ReleaseComObject(VideoCapture) : Catch : End Try

        GraphBuilder = Nothing
        CaptureGraph = Nothing
    End Sub

    ''' <summary>
    ''' Needs CaptureGraph bound to the graph and VideoCapture already added to it. It returns
    ''' Nothing when the capture pin exposes no stream-config interface.
    ''' </summary>
    Private Function GetStreamConfig() As IAMStreamConfig
        Dim hr As Integer

        Dim VideoStreamConfigType As Guid = GetType(IAMStreamConfig).GUID
        Dim VideoStreamConfig As IAMStreamConfig = Nothing

        Dim com As Object = Nothing

        hr = CaptureGraph.FindInterface(PinCategory.Capture, MediaType.Video, VideoCapture, VideoStreamConfigType, com)

        If hr = 0 Then
            If Not com Is Nothing Then
                VideoStreamConfig = TryCast(com, IAMStreamConfig)
            End If
        End If

        Return VideoStreamConfig
    End Function

    ''' <summary>
    ''' Applies the first capability whose size equals the request exactly. For example, a request
    ''' for 640x480 against capabilities 320x240 and 640x480 selects the second one. With no match,
    ''' the device keeps its current format. Any exception propagates to SetupGraph's Catch.
    ''' </summary>
    Private Sub SetCameraResolution(ByVal Width As Integer, ByVal Height As Integer)
        Dim VideoStreamConfig As IAMStreamConfig = GetStreamConfig()

        Dim Capabilities As Integer
        Dim Size As Integer
        Dim hr As Integer
        Dim i As Integer

        hr = VideoStreamConfig.GetNumberOfCapabilities(Capabilities, Size)

        If hr = 0 Then
            If Capabilities > 0 Then
                For i = 0 To Capabilities - 1
                    Dim AMMediaType As New AMMediaType
                    Dim Info As IntPtr = IntPtr.Zero

                    Info = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(VideoStreamConfigCaps)))

                    Dim Capbility As New VideoStreamConfigCaps
                    hr = VideoStreamConfig.GetStreamCaps(i, AMMediaType, Info)

                    If hr = 0 Then
                        Capbility = Marshal.PtrToStructure(Info, GetType(VideoStreamConfigCaps))

                        Dim Header As New VideoInfoHeader
                        Marshal.PtrToStructure(AMMediaType.formatPtr, Header)

                        With Header.BmiHeader
                            If .Planes = 1 AndAlso .Width = Width And .Height = Height Then
                                hr = VideoStreamConfig.SetFormat(AMMediaType)

                                Marshal.FreeCoTaskMem(Info)
                                DsUtils.FreeAMMediaType(AMMediaType)

                                Exit Sub
                            End If
                        End With

                        DsUtils.FreeAMMediaType(AMMediaType)
                    End If

                    Marshal.FreeCoTaskMem(Info)
                Next
            End If
        End If
    End Sub

#Region "API선언"

    ''' <summary>
    ''' DisplayPropertyPage passes one object and a CoTaskMem array of page CLSIDs. The x, y, locale
    ''' and reserved arguments are all zero.
    ''' </summary>
    <DllImport("oleaut32.dll")> _
    Private Shared Function OleCreatePropertyFrame( _
        ByVal hwndOwner As IntPtr, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        <MarshalAs(UnmanagedType.LPWStr)> ByVal lpszCaption As String, _
        ByVal cObjects As Integer, _
        <MarshalAs(UnmanagedType.Interface)> ByRef ppUnk As Object, _
        ByVal cPages As Integer, _
        ByVal lpPageClsID As IntPtr, _
        ByVal lcid As Integer, _
        ByVal dwReserved As Integer, _
        ByVal lpvReserved As IntPtr) As Integer
    End Function


    <DllImport("ole32.dll")> _
    Private Shared Function CreateBindCtx( _
        ByVal reserved As Integer, _
        <Out()> ByRef ppbc As System.Runtime.InteropServices.ComTypes.IBindCtx) As Integer
    End Function

#End Region

End Class
