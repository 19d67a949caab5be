' Stand-in for the DirectShowLib library (a camera device stand-in): the filter graph, the filters
' Class_Camera creates with New, and the stand-in camera that makes the frames. The only stream type
' here is RGB24 video with a VideoInfo header, so a pin connection carries just its frame size.

Namespace DirectShowLib

    Friend Module HResults
        Friend Const S_FALSE As Integer = 1
        Friend Const E_NOINTERFACE As Integer = &H80004002
        Friend Const E_UNEXPECTED As Integer = &H8000FFFF
        Friend Const VFW_E_NOT_CONNECTED As Integer = &H80040209
        Friend Const VFW_E_WRONG_STATE As Integer = &H80040227
        Friend Const VFW_E_TYPE_NOT_ACCEPTED As Integer = &H8004022A

        ''' <summary>An RGB24 VideoInfo media type of the given size, its header in CoTaskMem.</summary>
        Friend Function NewType(Size As Size) As AMMediaType
            Dim Header As New VideoInfoHeader
            Header.BmiHeader.Width = Size.Width
            Header.BmiHeader.Height = Size.Height
            Header.BmiHeader.Planes = 1

            Dim Type As New AMMediaType With {.majorType = MediaType.Video, .subType = MediaSubType.RGB24, .formatType = FormatType.VideoInfo}
            Type.formatPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(Header))
            Marshal.StructureToPtr(Header, Type.formatPtr, False)
            Return Type
        End Function
    End Module

    ''' <summary>
    ''' Holds the filters' running state. Its video window is the renderer's: a child picture of the
    ''' owner window that shows, ten times a second while the graph runs, the frame reaching the
    ''' renderer, stretched to the window's position.
    ''' </summary>
    Public Class FilterGraph
        Implements IGraphBuilder, IMediaControl, IMediaEvent, IVideoWindow

        Friend Running As Boolean
        Private Renderer As VideoMixingRenderer
        Private ReadOnly Window As New System.Windows.Forms.PictureBox With {.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage}
        Private WithEvents FrameTimer As New System.Windows.Forms.Timer With {.Interval = 100}

        Private Function AddFilter(Filter As IBaseFilter, Name As String) As Integer Implements IGraphBuilder.AddFilter
            Dim Added As DsFilter = Filter
            Added.Graph = Me
            Added.Name = Name
            If TypeOf Filter Is VideoMixingRenderer Then Renderer = Filter
            Return 0
        End Function

        ''' <summary>
        ''' The frame comes bottom-up in RGB24; the bitmap is filled top row first. The bitmap is 32-bpp
        ''' (written through a 24-bpp lock), as libgdiplus draws a 24-bpp one black at its own size.
        ''' </summary>
        Private Sub FrameTimer_Tick(sender As Object, e As EventArgs) Handles FrameTimer.Tick
            Dim Size As Size = Renderer.Pins(0).Format
            Dim Data() As Byte = Renderer.Frame()
            Dim Picture As New Bitmap(Size.Width, Size.Height)
            Dim Bits As Imaging.BitmapData = Picture.LockBits(New Rectangle(Point.Empty, Size), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format24bppRgb)
            For Row As Integer = 0 To Size.Height - 1
                Marshal.Copy(Data, (Size.Height - 1 - Row) * Size.Width * 3, Bits.Scan0 + Row * Bits.Stride, Size.Width * 3)
            Next
            Picture.UnlockBits(Bits)

            If Window.Image IsNot Nothing Then Window.Image.Dispose()
            Window.Image = Picture
        End Sub

        ''' <summary>The output pin's frame size goes to both pins, if the input's filter takes it.</summary>
        Private Function ConnectDirect(PinOut As IPin, PinIn As IPin, Type As AMMediaType) As Integer Implements IGraphBuilder.ConnectDirect
            Dim Output As DsPin = PinOut, Input As DsPin = PinIn
            Dim Size As Size = Output.Owner.OutputSize()

            If Size.IsEmpty Then Return VFW_E_NOT_CONNECTED
            If Not Input.Owner.AcceptsRGB24() Then Return VFW_E_TYPE_NOT_ACCEPTED

            Output.Peer = Input : Output.Format = Size
            Input.Peer = Output : Input.Format = Size
            Return 0
        End Function

        Private Function Run() As Integer Implements IMediaControl.Run
            Running = True
            FrameTimer.Enabled = Renderer IsNot Nothing AndAlso Renderer.Pins(0).Peer IsNot Nothing
            Return 0
        End Function

        Private Function StopWhenReady() As Integer Implements IMediaControl.StopWhenReady
            Running = False
            FrameTimer.Enabled = False
            Return 0
        End Function

        Private Function put_Visible(Visible As OABool) As Integer Implements IVideoWindow.put_Visible
            Window.Visible = Visible <> OABool.False
            Return 0
        End Function

        Private Function put_Owner(Owner As IntPtr) As Integer Implements IVideoWindow.put_Owner
            Window.Parent = System.Windows.Forms.Control.FromHandle(Owner)
            Return 0
        End Function

        ''' <summary>The window is always a child of its owner here.</summary>
        Private Function put_WindowStyle(Style As WindowStyle) As Integer Implements IVideoWindow.put_WindowStyle
            Return 0
        End Function

        Private Function SetWindowPosition(Left As Integer, Top As Integer, Width As Integer, Height As Integer) As Integer Implements IVideoWindow.SetWindowPosition
            Window.Bounds = New Rectangle(Left, Top, Width, Height)
            Return 0
        End Function
    End Class

    Public Class CaptureGraphBuilder2
        Implements ICaptureGraphBuilder2

        Private Graph As IGraphBuilder

        Private Function SetFiltergraph(Graph As IGraphBuilder) As Integer Implements ICaptureGraphBuilder2.SetFiltergraph
            Me.Graph = Graph
            Return 0
        End Function

        ''' <summary>Finds, among the filter's pins of the category, one that has the interface.</summary>
        Private Function FindInterface(Category As Guid, Type As Guid, Filter As IBaseFilter, Riid As Guid, ByRef Found As Object) As Integer Implements ICaptureGraphBuilder2.FindInterface
            If Graph Is Nothing Then Return E_UNEXPECTED

            For Each Pin As DsPin In DirectCast(Filter, DsFilter).Pins
                If Pin.Category = Category AndAlso Type = MediaType.Video AndAlso Array.Exists(Pin.GetType.GetInterfaces, Function(I) I.GUID = Riid) Then
                    Found = Pin
                    Return 0
                End If
            Next
            Return E_NOINTERFACE
        End Function
    End Class

    ''' <summary>
    ''' A filter with named pins. By default it passes on, unchanged, the stream and the frames that
    ''' reach its input pin.
    ''' </summary>
    Public MustInherit Class DsFilter
        Implements IBaseFilter

        Friend ReadOnly Pins As New List(Of DsPin)
        Friend Graph As FilterGraph
        Friend Name As String

        Friend Sub New(Inputs() As String, Outputs() As String)
            For Each PinName As String In Inputs
                Pins.Add(New DsPin(Me, PinName, PinDirection.Input))
            Next
            For Each PinName As String In Outputs
                Pins.Add(New DsPin(Me, PinName, PinDirection.Output))
            Next
        End Sub

        Private Function Input() As DsPin
            Return Pins.Find(Function(Pin) Pin.Direction = PinDirection.Input)
        End Function

        Friend Overridable Function OutputSize() As Size
            Return Input.Format
        End Function

        Friend Overridable Function Frame() As Byte()
            Return Input.Peer.Owner.Frame()
        End Function

        Friend Overridable Function AcceptsRGB24() As Boolean
            Return True
        End Function

        Private Function EnumPins(ByRef PinEnum As IEnumPins) As Integer Implements IBaseFilter.EnumPins
            PinEnum = New DsPinEnum(Pins)
            Return 0
        End Function

        Private Function QueryFilterInfo(ByRef Info As FilterInfo) As Integer Implements IBaseFilter.QueryFilterInfo
            Info.achName = Name
            Info.pGraph = Graph
            Return 0
        End Function
    End Class

    Friend Class DsPin
        Implements IPin

        Friend ReadOnly Owner As DsFilter
        Friend ReadOnly Name As String
        Friend ReadOnly Direction As PinDirection
        Friend Category As Guid
        Friend Peer As DsPin
        Friend Format As Size

        Friend Sub New(Owner As DsFilter, Name As String, Direction As PinDirection)
            Me.Owner = Owner
            Me.Name = Name
            Me.Direction = Direction
        End Sub

        Private Function QueryPinInfo(ByRef Info As PinInfo) As Integer Implements IPin.QueryPinInfo
            Info.name = Name
            Return 0
        End Function
    End Class

    Friend Class DsPinEnum
        Implements IEnumPins

        Private ReadOnly Pins As List(Of DsPin)
        Private Index As Integer

        Friend Sub New(Pins As List(Of DsPin))
            Me.Pins = Pins
        End Sub

        Private Function [Next](Count As Integer, Fetch() As IPin, Fetched As IntPtr) As Integer Implements IEnumPins.Next
            Dim Done As Integer = 0
            While Done < Count AndAlso Index < Pins.Count
                Fetch(Done) = Pins(Index)
                Done += 1
                Index += 1
            End While
            If Fetched <> IntPtr.Zero Then Marshal.WriteInt32(Fetched, Done)
            Return If(Done = Count, 0, S_FALSE)
        End Function
    End Class

    ''' <summary>
    ''' The camera's "캡쳐" pin: it offers three RGB24 sizes and sends the one last set with
    ''' SetFormat (320 x 240 until then).
    ''' </summary>
    Friend Class CapturePin
        Inherits DsPin
        Implements IAMStreamConfig

        Private ReadOnly Sizes() As Size = {New Size(160, 120), New Size(320, 240), New Size(640, 480)}

        Friend Sub New(Owner As DsFilter)
            MyBase.New(Owner, "캡쳐", PinDirection.Output)
            Category = PinCategory.Capture
            Format = Sizes(1)
        End Sub

        Private Function GetNumberOfCapabilities(ByRef Count As Integer, ByRef Size As Integer) As Integer Implements IAMStreamConfig.GetNumberOfCapabilities
            Count = Sizes.Length
            Size = Marshal.SizeOf(GetType(VideoStreamConfigCaps))
            Return 0
        End Function

        Private Function GetStreamCaps(Index As Integer, ByRef Type As AMMediaType, Caps As IntPtr) As Integer Implements IAMStreamConfig.GetStreamCaps
            If Index >= Sizes.Length Then Return S_FALSE

            Type = NewType(Sizes(Index))
            Marshal.StructureToPtr(New VideoStreamConfigCaps With {.guid = FormatType.VideoInfo}, Caps, False)
            Return 0
        End Function

        Private Function SetFormat(Type As AMMediaType) As Integer Implements IAMStreamConfig.SetFormat
            Dim Header As VideoInfoHeader = Marshal.PtrToStructure(Type.formatPtr, GetType(VideoInfoHeader))
            Format = New Size(Header.BmiHeader.Width, Header.BmiHeader.Height)
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' The stand-in camera. Each frame is a test picture in RGB24, rows bottom-up as in a DIB, with
    ''' no row padding: a white bar that moves 8 pixels right per frame, over a background whose red
    ''' changes with the frame count and whose green grows from the top row to the bottom row.
    ''' </summary>
    Friend Class CaptureDevice
        Inherits DsFilter

        Private ReadOnly Capture As New CapturePin(Me)
        Private Count As Integer

        Friend Sub New()
            MyBase.New({}, {})
            Pins.Add(Capture)
        End Sub

        Friend Overrides Function OutputSize() As Size
            Return Capture.Format
        End Function

        Friend Overrides Function Frame() As Byte()
            Dim Width As Integer = Capture.Format.Width, Height As Integer = Capture.Format.Height
            Dim Data(Width * Height * 3 - 1) As Byte
            Dim Bar As Integer = Count * 8 Mod Width

            Count += 1
            For Y As Integer = 0 To Height - 1
                Dim Row As Integer = (Height - 1 - Y) * Width * 3
                For X As Integer = 0 To Width - 1
                    Dim OnBar As Boolean = X >= Bar AndAlso X < Bar + Width \ 10
                    Data(Row + X * 3) = If(OnBar, 255, 128)
                    Data(Row + X * 3 + 1) = If(OnBar, 255, Y * 255 \ Height)
                    Data(Row + X * 3 + 2) = If(OnBar, 255, Count * 40 Mod 256)
                Next
            Next
            Return Data
        End Function
    End Class

    Public Class SmartTee
        Inherits DsFilter

        Public Sub New()
            MyBase.New({"Input"}, {"Capture", "Preview"})
        End Sub
    End Class

    ''' <summary>The camera sends uncompressed RGB24, so the decompressor passes it on as it is.</summary>
    Public Class AVIDec
        Inherits DsFilter

        Public Sub New()
            MyBase.New({"XForm In"}, {"XForm Out"})
        End Sub
    End Class

    ''' <summary>The stream is RGB24 already, so the colour space converter passes it on as it is.</summary>
    Public Class Colour
        Inherits DsFilter

        Public Sub New()
            MyBase.New({"Input"}, {"XForm Out"})
        End Sub
    End Class

    ''' <summary>
    ''' The video mixing renderer (CLSID B87BEB7B-8D29-423F-AE4D-6582C10175AC). Class_Camera makes it
    ''' through Type.GetTypeFromCLSID, which Mono cannot create; New VideoMixingRenderer makes this one.
    ''' </summary>
    Public Class VideoMixingRenderer
        Inherits DsFilter

        Public Sub New()
            MyBase.New({"VMR Input0"}, {})
        End Sub
    End Class

    ''' <summary>
    ''' Takes only the media type set with SetMediaType. With buffering on and its graph running, a
    ''' GetCurrentBuffer call without a buffer takes the camera's newest frame and tells its size;
    ''' the next call with a buffer copies that frame.
    ''' </summary>
    Public Class SampleGrabber
        Inherits DsFilter
        Implements ISampleGrabber

        Private Wanted As AMMediaType
        Private Buffering As Boolean
        Private Sample() As Byte

        Public Sub New()
            MyBase.New({"Input"}, {"Output"})
        End Sub

        Friend Overrides Function AcceptsRGB24() As Boolean
            Return Wanted Is Nothing OrElse (Wanted.majorType = MediaType.Video AndAlso Wanted.subType = MediaSubType.RGB24 AndAlso Wanted.formatType = FormatType.VideoInfo)
        End Function

        Private Function SetMediaType(Type As AMMediaType) As Integer Implements ISampleGrabber.SetMediaType
            Wanted = New AMMediaType With {.majorType = Type.majorType, .subType = Type.subType, .formatType = Type.formatType}
            Return 0
        End Function

        Private Function GetConnectedMediaType(Type As AMMediaType) As Integer Implements ISampleGrabber.GetConnectedMediaType
            If Pins(0).Peer Is Nothing Then Return VFW_E_NOT_CONNECTED

            Dim Connected As AMMediaType = NewType(Pins(0).Format)
            Type.majorType = Connected.majorType
            Type.subType = Connected.subType
            Type.formatType = Connected.formatType
            Type.formatPtr = Connected.formatPtr
            Return 0
        End Function

        Private Function SetBufferSamples(Buffer As Boolean) As Integer Implements ISampleGrabber.SetBufferSamples
            Buffering = Buffer
            Return 0
        End Function

        Private Function GetCurrentBuffer(ByRef BufferSize As Integer, Buffer As IntPtr) As Integer Implements ISampleGrabber.GetCurrentBuffer
            If Not Buffering OrElse Graph Is Nothing OrElse Not Graph.Running Then Return VFW_E_WRONG_STATE

            If Buffer = IntPtr.Zero Then
                Sample = Frame()
                BufferSize = Sample.Length
            Else
                Marshal.Copy(Sample, 0, Buffer, Math.Min(BufferSize, Sample.Length))
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' The stand-in camera's moniker: binding it makes a new camera filter, as binding a device
    ''' moniker does. It does nothing else.
    ''' </summary>
    Friend Class DeviceMoniker
        Implements ComTypes.IMoniker

        Private Sub BindToObject(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, ByRef riidResult As Guid, ByRef ppvResult As Object) Implements ComTypes.IMoniker.BindToObject
            ppvResult = New CaptureDevice
        End Sub

        Private Sub GetClassID(ByRef pClassID As Guid) Implements ComTypes.IMoniker.GetClassID
            Throw New NotImplementedException
        End Sub
        Private Function IsDirty() As Integer Implements ComTypes.IMoniker.IsDirty
            Throw New NotImplementedException
        End Function
        Private Sub Load(pStm As ComTypes.IStream) Implements ComTypes.IMoniker.Load
            Throw New NotImplementedException
        End Sub
        Private Sub Save(pStm As ComTypes.IStream, fClearDirty As Boolean) Implements ComTypes.IMoniker.Save
            Throw New NotImplementedException
        End Sub
        Private Sub GetSizeMax(ByRef pcbSize As Long) Implements ComTypes.IMoniker.GetSizeMax
            Throw New NotImplementedException
        End Sub
        Private Sub BindToStorage(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, ByRef riid As Guid, ByRef ppvObj As Object) Implements ComTypes.IMoniker.BindToStorage
            Throw New NotImplementedException
        End Sub
        Private Sub Reduce(pbc As ComTypes.IBindCtx, dwReduceHowFar As Integer, ByRef ppmkToLeft As ComTypes.IMoniker, ByRef ppmkReduced As ComTypes.IMoniker) Implements ComTypes.IMoniker.Reduce
            Throw New NotImplementedException
        End Sub
        Private Sub ComposeWith(pmkRight As ComTypes.IMoniker, fOnlyIfNotGeneric As Boolean, ByRef ppmkComposite As ComTypes.IMoniker) Implements ComTypes.IMoniker.ComposeWith
            Throw New NotImplementedException
        End Sub
        Private Sub [Enum](fForward As Boolean, ByRef ppenumMoniker As ComTypes.IEnumMoniker) Implements ComTypes.IMoniker.Enum
            Throw New NotImplementedException
        End Sub
        Private Function IsEqual(pmkOtherMoniker As ComTypes.IMoniker) As Integer Implements ComTypes.IMoniker.IsEqual
            Throw New NotImplementedException
        End Function
        Private Sub Hash(ByRef pdwHash As Integer) Implements ComTypes.IMoniker.Hash
            Throw New NotImplementedException
        End Sub
        Private Function IsRunning(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, pmkNewlyRunning As ComTypes.IMoniker) As Integer Implements ComTypes.IMoniker.IsRunning
            Throw New NotImplementedException
        End Function
        Private Sub GetTimeOfLastChange(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, ByRef pFileTime As ComTypes.FILETIME) Implements ComTypes.IMoniker.GetTimeOfLastChange
            Throw New NotImplementedException
        End Sub
        Private Sub Inverse(ByRef ppmk As ComTypes.IMoniker) Implements ComTypes.IMoniker.Inverse
            Throw New NotImplementedException
        End Sub
        Private Sub CommonPrefixWith(pmkOther As ComTypes.IMoniker, ByRef ppmkPrefix As ComTypes.IMoniker) Implements ComTypes.IMoniker.CommonPrefixWith
            Throw New NotImplementedException
        End Sub
        Private Sub RelativePathTo(pmkOther As ComTypes.IMoniker, ByRef ppmkRelPath As ComTypes.IMoniker) Implements ComTypes.IMoniker.RelativePathTo
            Throw New NotImplementedException
        End Sub
        Private Sub GetDisplayName(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, ByRef ppszDisplayName As String) Implements ComTypes.IMoniker.GetDisplayName
            Throw New NotImplementedException
        End Sub
        Private Sub ParseDisplayName(pbc As ComTypes.IBindCtx, pmkToLeft As ComTypes.IMoniker, pszDisplayName As String, ByRef pchEaten As Integer, ByRef ppmkOut As ComTypes.IMoniker) Implements ComTypes.IMoniker.ParseDisplayName
            Throw New NotImplementedException
        End Sub
        Private Function IsSystemMoniker(ByRef pdwMksys As Integer) As Integer Implements ComTypes.IMoniker.IsSystemMoniker
            Throw New NotImplementedException
        End Function
    End Class

End Namespace
