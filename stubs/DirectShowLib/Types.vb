' Stand-in for the DirectShowLib library (a camera device stand-in): the data types, GUIDs, enums,
' helpers and the device list that Class_Camera and Form_Setting use.

Namespace DirectShowLib

    Public Class AMMediaType
        Public majorType As Guid
        Public subType As Guid
        Public formatType As Guid
        Public formatPtr As IntPtr
    End Class

    <StructLayout(LayoutKind.Sequential)>
    Public Class VideoInfoHeader
        Public BmiHeader As BitmapInfoHeader
    End Class

    Public Structure BitmapInfoHeader
        Public Width As Integer
        Public Height As Integer
        Public Planes As Short
    End Structure

    Public Structure VideoStreamConfigCaps
        Public guid As Guid
    End Structure

    Public Structure PinInfo
        Public name As String
    End Structure

    Public Structure FilterInfo
        Public achName As String
        Public pGraph As IFilterGraph
    End Structure

    Public Structure DsCAUUID
        Public cElems As Integer
        Public pElems As IntPtr
    End Structure

    Public Enum OABool
        [False] = 0
    End Enum

    <Flags>
    Public Enum WindowStyle
        Child = &H40000000
        ClipSiblings = &H4000000
    End Enum

    Public Enum VfwCompressDialogs
        Config = 1
    End Enum

    Public Enum PinDirection
        Input = 0
        Output = 1
    End Enum

    Public NotInheritable Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
        Public Shared ReadOnly AudioInputDevice As New Guid("33D9A762-90C8-11D0-BD43-00A0C911CE86")
    End Class

    Public NotInheritable Class PinCategory
        Public Shared ReadOnly Capture As New Guid("FB6C4281-0353-11D1-905F-0000C0CC16BA")
    End Class

    Public NotInheritable Class MediaType
        Public Shared ReadOnly Video As New Guid("73646976-0000-0010-8000-00AA00389B71")
    End Class

    Public NotInheritable Class MediaSubType
        Public Shared ReadOnly RGB24 As New Guid("E436EB7D-524F-11CE-9F53-0020AF0BA770")
    End Class

    Public NotInheritable Class FormatType
        Public Shared ReadOnly VideoInfo As New Guid("05589F80-C356-11CE-BF01-00AA0055595A")
    End Class

    ''' <summary>
    ''' The devices of a category: one stand-in camera, and no audio input device (the microphone
    ''' is opened through waveIn by Form_Video, not through DirectShow).
    ''' </summary>
    Public Class DsDevice
        Public ReadOnly Property Name As String
        Public ReadOnly Property Mon As ComTypes.IMoniker

        Private Sub New(Name As String)
            Me.Name = Name
            Mon = New DeviceMoniker
        End Sub

        Public Shared Function GetDevicesOfCat(Category As Guid) As DsDevice()
            If Category = FilterCategory.VideoInputDevice Then Return {New DsDevice("가상 카메라")}
            Return New DsDevice() {}
        End Function
    End Class

    Public NotInheritable Class DsUtils
        Public Shared Sub FreeAMMediaType(Type As AMMediaType)
            Marshal.FreeCoTaskMem(Type.formatPtr)
            Type.formatPtr = IntPtr.Zero
        End Sub

        ' PinInfo holds no filter reference here, so there is nothing to release.
        Public Shared Sub FreePinInfo(Info As PinInfo)
        End Sub
    End Class

    Public NotInheritable Class DsFindPin
        Public Shared Function ByDirection(Filter As IBaseFilter, Direction As PinDirection, Index As Integer) As IPin
            For Each Pin As DsPin In DirectCast(Filter, DsFilter).Pins
                If Pin.Direction = Direction Then
                    If Index = 0 Then Return Pin
                    Index -= 1
                End If
            Next
            Return Nothing
        End Function
    End Class

End Namespace
