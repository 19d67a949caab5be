' Stand-in for the DirectShowLib library (a camera device stand-in): the DirectShow interfaces that
' Class_Camera calls. Every member returns an HRESULT, 0 for success.

Namespace DirectShowLib

    Public Interface IFilterGraph
    End Interface

    Public Interface IGraphBuilder
        Inherits IFilterGraph
        Function AddFilter(Filter As IBaseFilter, Name As String) As Integer
        Function ConnectDirect(PinOut As IPin, PinIn As IPin, Type As AMMediaType) As Integer
    End Interface

    Public Interface ICaptureGraphBuilder2
        Function SetFiltergraph(Graph As IGraphBuilder) As Integer
        Function FindInterface(Category As Guid, Type As Guid, Filter As IBaseFilter, Riid As Guid, ByRef Found As Object) As Integer
    End Interface

    Public Interface IMediaControl
        Function Run() As Integer
        Function StopWhenReady() As Integer
    End Interface

    Public Interface IMediaEvent
    End Interface

    Public Interface IVideoWindow
        Function put_Visible(Visible As OABool) As Integer
        Function put_Owner(Owner As IntPtr) As Integer
        Function put_WindowStyle(Style As WindowStyle) As Integer
        Function SetWindowPosition(Left As Integer, Top As Integer, Width As Integer, Height As Integer) As Integer
    End Interface

    Public Interface IBaseFilter
        Function EnumPins(ByRef PinEnum As IEnumPins) As Integer
        Function QueryFilterInfo(ByRef Info As FilterInfo) As Integer
    End Interface

    Public Interface IPin
        Function QueryPinInfo(ByRef Info As PinInfo) As Integer
    End Interface

    Public Interface IEnumPins
        Function [Next](Count As Integer, Pins() As IPin, Fetched As IntPtr) As Integer
    End Interface

    Public Interface ISampleGrabber
        Function SetMediaType(Type As AMMediaType) As Integer
        Function GetConnectedMediaType(Type As AMMediaType) As Integer
        Function SetBufferSamples(Buffer As Boolean) As Integer
        Function GetCurrentBuffer(ByRef BufferSize As Integer, Buffer As IntPtr) As Integer
    End Interface

    Public Interface IAMStreamConfig
        Function GetNumberOfCapabilities(ByRef Count As Integer, ByRef Size As Integer) As Integer
        Function GetStreamCaps(Index As Integer, ByRef Type As AMMediaType, Caps As IntPtr) As Integer
        Function SetFormat(Type As AMMediaType) As Integer
    End Interface

    Public Interface ISpecifyPropertyPages
        Function GetPages(ByRef Pages As DsCAUUID) As Integer
    End Interface

    Public Interface IAMVfwCompressDialogs
        Function ShowDialog(Dialog As VfwCompressDialogs, Owner As IntPtr) As Integer
    End Interface

End Namespace
