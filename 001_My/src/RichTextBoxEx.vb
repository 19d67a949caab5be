Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class RichTextBoxEx
    Inherits RichTextBox

#Region " External Declarations "
    ''' <summary>
    ''' The message result is marshaled straight into an IRichEditOle interface;
    ''' RichEditOle.IRichEditOle uses this overload to fetch the control's OLE interface from its
    ''' window handle.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, PreserveSig:=False)> _
    Private Shared Function SendMessage( _
    ByVal hWnd As IntPtr, _
    ByVal message As Integer, _
    ByVal wParam As Integer) As IRichEditOle
    End Function

    ''' <summary>
    ''' Plain SendMessage with pointer-sized arguments, used by SetSelectionStyle to pass the
    ''' address of an unmanaged copy of CHARFORMAT2_STRUCT.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto)> _
    Private Shared Function SendMessage( _
    ByVal hWnd As IntPtr, ByVal msg As Integer, _
    ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' With a zero handle this allocates fresh memory, and fDeleteOnRelease True frees it when the
    ''' last reference goes, so each insert's storage lives only as long as its COM references.
    ''' </summary>
    <DllImport("ole32.dll", EntryPoint:="CreateILockBytesOnHGlobal")> _
    Private Shared Function CreateILockBytesOnHGlobal( _
    ByVal hGlobal As IntPtr, _
    ByVal fDeleteOnRelease As Boolean, _
    <Out()> ByRef ppLkbyt As ILockBytes) As Integer
    End Function

    ''' <summary>
    ''' Builds a compound-file IStorage on the ILockBytes; the insert methods hand that storage to
    ''' the embedded object through REOBJECT.pstg.
    ''' </summary>
    <DllImport("ole32.dll", EntryPoint:="StgCreateDocfileOnILockBytes")> _
    Private Shared Function StgCreateDocfileOnILockBytes( _
    ByVal plkbyt As ILockBytes, _
    ByVal grfMode As UInteger, _
    ByVal reserved As UInteger, _
    ByRef ppstgOpen As IStorage) As Integer
    End Function

    Private Enum EmfToWmfBitsFlags
        EmfToWmfBitsFlagsDefault = &H0
        EmfToWmfBitsFlagsEmbedEmf = &H1
        EmfToWmfBitsFlagsIncludePlaceable = &H2
        EmfToWmfBitsFlagsNoXORClip = &H4
    End Enum

    <DllImport("gdiplus.dll")> _
    Private Shared Function GdipEmfToWmfBits(
    ByVal _hEmf As IntPtr, ByVal _bufferSize As Integer,
    ByVal _buffer() As Byte, ByVal _mappingMode As Integer, ByVal _flags As EmfToWmfBitsFlags) As Integer
    End Function

    ''' <summary>
    ''' Creates a static OLE object from the data in pSrcDataObj, asking for the interface named by
    ''' riid and rendering through pFormatEtc; InsertImage uses it to turn its DataObject bitmap
    ''' into an embeddable object.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function OleCreateStaticFromData( _
  <MarshalAs(UnmanagedType.Interface)> ByVal pSrcDataObj As IDataObject, _
  <[In]()> ByRef riid As Guid, _
  ByVal renderopt As UInteger, _
  ByRef pFormatEtc As FORMATETC, _
  ByVal pClientSite As IOleClientSite, _
  ByVal pStg As IStorage, _
  <MarshalAs(UnmanagedType.IUnknown)> ByRef ppvObj As Object) _
As Integer
    End Function


    ''' <summary>
    ''' Tells OLE the object is embedded in a container; InsertImage calls it on the new static
    ''' object before inserting it.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Private Shared Function OleSetContainedObject _
    (<MarshalAs(UnmanagedType.IUnknown)> ByVal pUnk As Object, _
    ByVal fContained As Boolean _
    ) As Integer
    End Function

    ''' <summary>
    ''' Managed mirror of the native CHARFORMAT2 layout. Field order and sizes must stay as they
    ''' are, because cbSize comes from Marshal.SizeOf and the control reads the fields by offset.
    ''' </summary>
    Private Structure CHARFORMAT2_STRUCT
        Public cbSize As UInteger
        Public dwMask As UInteger
        Public dwEffects As UInteger
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName() As Char
        Public wWeight As UShort
        Public sSpacing As UShort
        Public crBackColor As Integer 'Color.ToArgb() -> int
        Public lcid As Integer
        Public dwReserved As Integer
        Public sStyle As Short
        Public wKerning As Short
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
        Public bReserved1 As Byte
    End Structure

    Const EM_SETCHARFORMAT = &H444

#End Region

#Region " Methods "

    ''' <summary>
    ''' Automatic URL detection is off, so the control does not restyle URL-like text on its own;
    ''' within this class, link styling comes from InsertLink.
    ''' </summary>
    Public Sub New()
        Me.DetectUrls = False
    End Sub

    ''' <summary>
    ''' Each call builds a new RichEditOle wrapper, so the cached interface is fetched again for
    ''' every insert. Without a position, the control goes at Me.TextLength, the end of the text.
    ''' </summary>
    Public Sub InsertControl(ByVal Control As Control)
        Dim ExtendedRichEditOle As New RichEditOle(Me)
        ExtendedRichEditOle.InsertControl(Control, Me.TextLength)
    End Sub

    Public Sub InsertControl(ByVal Control As Control, ByVal Position As Integer)
        Dim ExtendedRichEditOle As New RichEditOle(Me)
        ExtendedRichEditOle.InsertControl(Control, Position)
    End Sub

    ''' <summary>
    ''' Wraps the image in a DataObject, whose SetImage copies it to a bitmap and fills mpFormatetc,
    ''' then inserts it at the end of the text.
    ''' </summary>
    Public Sub InsertImage(ByVal Image As Image)
        Dim extop As New DataObject
        extop.SetImage(Image)

        Dim ExtendedRichEditOle As New RichEditOle(Me)
        ExtendedRichEditOle.InsertImage(extop, Me.TextLength)
    End Sub

    ''' <summary>
    ''' Same as the overload above, but the position given is stored in REOBJECT.cp as the character
    ''' position of the object.
    ''' </summary>
    Public Sub InsertImage(ByVal Image As Image, ByVal Position As Integer)
        Dim extop As New DataObject
        extop.SetImage(Image)

        Dim ExtendedRichEditOle As New RichEditOle(Me)
        ExtendedRichEditOle.InsertImage(extop, Position)
    End Sub

    Public Sub InsertLink(ByVal Font As Font, ByVal Text As String, ByVal HyperLink As String)
        InsertLink(Font, Text, HyperLink, Me.TextLength)
    End Sub

    ''' <summary>
    ''' Inserts visible Text followed by a hidden run of Chr(1) plus HyperLink, then marks the whole
    ''' span with the effect bit passed to SetSelectionStyle. Example: Text "Go" and HyperLink "abc"
    ''' give a span of 2 + 3 + 1 = 6 characters from Position, and the caret ends at Position + 6.
    ''' </summary>
    Public Sub InsertLink(ByVal Font As Font, ByVal Text As String, ByVal HyperLink As String, ByVal Position As Integer)
        ' Position equal to Text.Length is accepted and appends; anything outside 0 to Text.Length
        ' returns without changes.
        If Position < 0 Then Exit Sub
        If Position > Me.Text.Length Then Exit Sub

        Me.SelectionStart = Position
        Me.SelectionLength = Text.Length + HyperLink.Length + 1
        Me.SelectionFont = Font

        Dim Rest As Integer = Math.Max(0, Me.Text.Length - Position - (Text.Length + HyperLink.Length + 1))

        ' In RTF, \v starts hidden text and \v0 ends it, so only Text is displayed while the
        ' Chr(1) marker and HyperLink stay in the text stream.
        If PlainLinks = False Then Me.SelectedRtf = "{\rtf1\ansicpg949 " + Text + "\v " + Chr(1) + HyperLink + "\v0" + "}"

        ' Mono's RTF reader keeps no hidden text (and no Korean): there the link goes in as plain
        ' text, shown in blue with its Chr(1) tag in the back colour, and OnMouseUp raises LinkClicked.
        If Mid(Me.Text, Position + 1, Text.Length + 1) <> Text + Chr(1) Then
            PlainLinks = True
            Me.Select(Position, Me.Text.Length - Rest - Position)
            Me.SelectedText = Text + Chr(1) + HyperLink
            Me.Select(Position, Text.Length + HyperLink.Length + 1)
            Me.SelectionFont = Font
            Me.SelectionColor = Color.Blue
            Me.Select(Position + Text.Length, HyperLink.Length + 1)
            Me.SelectionColor = Me.BackColor
        End If

        ' Reselects the inserted span by computed length, so this length formula must match
        ' exactly what the RTF above inserts.
        Me.Select(Position, Text.Length + HyperLink.Length + 1)
        If PlainLinks = False Then SetSelectionStyle(&H20, &H20)

        ' Leaves an empty selection just after the inserted span.
        Me.Select(Position + Text.Length + HyperLink.Length + 1, 0)
        If PlainLinks Then Me.SelectionColor = Me.ForeColor
    End Sub


    ' True once a link went in as plain text (a text box that keeps no hidden text, as under Mono).
    Private PlainLinks As Boolean

    ''' <summary>
    ''' Where links went in as plain text (see InsertLink), a click on a link's shown text raises
    ''' LinkClicked with that text, Chr(1) and its tag, as RichEdit does for a hidden-tag link. The
    ''' shown text is "(...)" or, for a tag "F" + URL, the URL itself; the tag ends at a blank.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If PlainLinks = False Or e.Button <> MouseButtons.Left Then Exit Sub

        Dim Index As Integer = Me.GetCharIndexFromPosition(e.Location)
        Dim Mark As Integer = Me.Text.IndexOf(Chr(1), Index)
        If Mark < 1 Then Exit Sub
        Dim LinkEnd As Integer = Me.Text.IndexOfAny(New Char() {" "c, Chr(13), Chr(10)}, Mark)
        If LinkEnd < 0 Then LinkEnd = Me.Text.Length
        Dim LinkStart As Integer = Me.Text.LastIndexOf("("c, Mark)
        If Mid(Me.Text, Mark + 2, 1) = "F" Then LinkStart = Mark - (LinkEnd - Mark - 2)
        If LinkStart >= 0 And Index >= LinkStart Then OnLinkClicked(New LinkClickedEventArgs(Me.Text.Substring(LinkStart, LinkEnd - LinkStart)))
    End Sub

    ''' <summary>
    ''' Where links are plain text (Mono), replacing a selection that ends where a run of format
    ''' ends garbles the format of the text after it, and the new text takes the format of the old
    ''' last character. There the next character is replaced along with it (and keeps its format),
    ''' and the new text takes the font and colour of the old first character, as RichEdit gives it.
    ''' </summary>
    Public Shadows Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal Value As String)
            If PlainLinks = False Or Me.SelectionLength = 0 Then MyBase.SelectedText = Value : Exit Property

            Dim Start As Integer = Me.SelectionStart
            Dim Length As Integer = Me.SelectionLength
            Dim NextText As String = Mid(Me.Text, Start + Length + 1, 1)
            Me.Select(Start + Length, NextText.Length)
            Dim NextFont As Font = MyBase.SelectionFont
            Dim NextColor As Color = MyBase.SelectionColor
            Me.Select(Start, 1)
            Dim FirstFont As Font = MyBase.SelectionFont
            Dim FirstColor As Color = MyBase.SelectionColor
            Me.Select(Start, Length + NextText.Length)
            MyBase.SelectedText = Value + NextText
            Me.Select(Start + Value.Length, NextText.Length)
            If NextFont IsNot Nothing Then MyBase.SelectionFont = NextFont
            MyBase.SelectionColor = NextColor
            Me.Select(Start, Value.Length)
            If FirstFont IsNot Nothing Then MyBase.SelectionFont = FirstFont
            MyBase.SelectionColor = FirstColor
            Me.Select(Start + Value.Length, 0)
        End Set
    End Property

    ''' <summary>
    ''' RichEdit takes a colour without its alpha; Mono draws the alpha, so a colour such as
    ''' Color.FromArgb(0) (FontColor's default) would not show. The colour is set opaque.
    ''' </summary>
    Public Shadows Property SelectionColor As Color
        Get
            Return MyBase.SelectionColor
        End Get
        Set(ByVal Value As Color)
            MyBase.SelectionColor = Color.FromArgb(255, Value)
        End Set
    End Property

    ''' <summary>
    ''' Mono's RTF writer (its generator is named in the RTF) puts a character above 255 as \' with
    ''' four hex digits, which no RTF reader takes back (Korean comes back garbled); there such a
    ''' character is saved as \uN? instead.
    ''' </summary>
    Public Shadows Sub SaveFile(ByVal Data As IO.Stream, ByVal FileType As RichTextBoxStreamType)
        If FileType <> RichTextBoxStreamType.RichText Or InStr(Me.Rtf, "Mono RichTextBox") = 0 Then MyBase.SaveFile(Data, FileType) : Exit Sub

        Dim Bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(GetRtf(Me))
        Data.Write(Bytes, 0, Bytes.Length)
    End Sub

    ''' <summary>
    ''' Mono's Copy puts the selection on the clipboard as RTF as well, which garbles Korean (see
    ''' SaveFile) and adds a line end; there the selection is copied as text.
    ''' </summary>
    Public Shadows Sub Copy()
        If InStr(Me.Rtf, "Mono RichTextBox") = 0 Then MyBase.Copy() : Exit Sub
        If Me.SelectionLength > 0 Then Clipboard.SetText(Me.SelectedText)
    End Sub

    ''' <summary>
    ''' Applies Mask and Effect to the control through EM_SETCHARFORMAT: the struct is copied to
    ''' CoTaskMem, sent, then freed. Passing the same value as Mask and Effect turns that effect on.
    ''' Any exception is swallowed, and the message result is not checked.
    ''' </summary>
    Private Sub SetSelectionStyle(Mask As UInteger, Effect As UInteger)
        Try
            Dim cf As New CHARFORMAT2_STRUCT

            ' cbSize must be the marshaled size so the control knows which struct version it
            ' receives.
            cf.cbSize = CUInt(Marshal.SizeOf(cf))
            cf.dwMask = Mask
            cf.dwEffects = Effect
            Dim wpar As New IntPtr(1)
            Dim lpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
            Marshal.StructureToPtr(cf, lpar, False)

            Dim res As IntPtr = SendMessage(Me.Handle, EM_SETCHARFORMAT, wpar, lpar)
            ' SendMessage is synchronous, so the control has finished reading the buffer before it
            ' is freed here.
            Marshal.FreeCoTaskMem(lpar)
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region " EXTENDED FEATURES [RichEdit Ole] "

    ''' <summary>
    ''' Minimal IDataObject that always serves its one bitmap as an HBITMAP; InsertImage passes it,
    ''' together with mpFormatetc, to OleCreateStaticFromData.
    ''' </summary>
    Public Class DataObject
        Implements IDataObject
        ''' <summary>
        ''' Stays a blank 16 by 16 bitmap until SetImage succeeds.
        ''' </summary>
        Private mBitmap As New Bitmap(16, 16) ' bitmap to be converted to OLE Object

        ''' <summary>
        ''' Public so that InsertImage can pass it as the format to render; it holds default values
        ''' until SetImage fills it.
        ''' </summary>
        Public mpFormatetc As New FORMATETC()
        Private Const S_OK As UInteger = &H0 ' Success
        Private Const E_NOTIMPL As UInteger = &H80004001UI ' Not implemented

        ''' <summary>
        ''' Ignores pFormatetc and returns a new GDI handle from mBitmap on every call; with
        ''' pUnkForRelease zero, the receiver owns that handle and frees it when it releases the
        ''' medium.
        ''' </summary>
        Public Function GetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger Implements IDataObject.GetData
            Dim hdl As IntPtr = mBitmap.GetHbitmap() ' convert bitmap to HBITMAP
            pMedium.tymed = TYMED.TYMED_GDI ' (no need to set other structure members)
            pMedium.unionmember = hdl
            pMedium.pUnkForRelease = IntPtr.Zero
            Return S_OK
        End Function
        Public Function GetDataHere(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger Implements IDataObject.GetDataHere
            pMedium = New STGMEDIUM()
            Return E_NOTIMPL
        End Function
        Public Function QueryGetData(ByRef pFormatetc As FORMATETC) As UInteger Implements IDataObject.QueryGetData
            Return E_NOTIMPL
        End Function
        Public Function GetCanonicalFormatEtc(ByRef pFormatetcIn As FORMATETC, ByRef pFormatetcOut As FORMATETC) As UInteger Implements IDataObject.GetCanonicalFormatEtc
            pFormatetcOut = New FORMATETC()
            Return E_NOTIMPL
        End Function

        ''' <summary>
        ''' Reports success without keeping anything, so mBitmap changes only through SetImage.
        ''' </summary>
        Public Function SetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM, ByVal fRelease As Boolean) As UInteger Implements IDataObject.SetData
            Return S_OK
        End Function
        Public Function EnumFormatEtc(ByVal dwDirection As UInteger, ByVal penum As IEnumFORMATETC) As UInteger Implements IDataObject.EnumFormatEtc
            Return S_OK
        End Function
        Public Function DAdvise(ByRef pFormatetc As FORMATETC, ByVal advf As Integer, ByVal pAdvSink As IAdviseSink, ByRef pdwConnection As UInteger) As UInteger Implements IDataObject.DAdvise
            pdwConnection = 0
            Return E_NOTIMPL
        End Function
        Public Function DUnadvise(ByVal dwConnection As UInteger) As UInteger Implements IDataObject.DUnadvise
            Return E_NOTIMPL
        End Function
        Public Function EnumDAdvise(ByRef ppenumAdvise As IEnumSTATDATA) As UInteger Implements IDataObject.EnumDAdvise
            ppenumAdvise = Nothing
            Return E_NOTIMPL
        End Function

        ''' <summary>
        ''' The image is copied first; if that throws, the empty catch leaves mBitmap and
        ''' mpFormatetc as they were.
        ''' </summary>
        Public Sub SetImage(ByVal Image As Image)
            Try
                mBitmap = New Bitmap(Image)
                mpFormatetc.cfFormat = CLIPFORMAT.CF_BITMAP
                mpFormatetc.ptd = IntPtr.Zero
                mpFormatetc.dwAspect = DVASPECT.DVASPECT_CONTENT
                ' lindex -1 asks for the whole data; with CF_BITMAP and TYMED_GDI, this describes
                ' the GDI bitmap that GetData hands out.
                mpFormatetc.lindex = -1
                mpFormatetc.tymed = TYMED.TYMED_GDI
            Catch : End Try
        End Sub
    End Class

    ''' <summary>
    ''' Per-call helper bound to one RichTextBoxEx: it fetches the control's IRichEditOle, builds
    ''' in-memory storage and a client site, fills a REOBJECT and inserts it at a character
    ''' position.
    ''' </summary>
    Private Class RichEditOle
        Public Sub New(ByVal RichEdit As RichTextBoxEx)
            _RichEdit = RichEdit
        End Sub

        Dim _RichEdit As RichTextBoxEx
        Dim _RichEditOle As IRichEditOle

        ''' <summary>
        ''' Fetched lazily through the window handle, and reading Handle creates that handle if
        ''' needed. If the message throws, the property returns Nothing, and the caller's next call
        ''' on it throws.
        ''' </summary>
        Private ReadOnly Property IRichEditOle() As IRichEditOle
            Get
                If _RichEditOle Is Nothing Then
                    Try
                        _RichEditOle = SendMessage(_RichEdit.Handle, &H43C, 0)
                    Catch : End Try
                End If
                Return _RichEditOle
            End Get
        End Property


        ''' <summary>
        ''' Embeds the managed control as an OLE object at Position. The CLSID is derived from the
        ''' control's type; on any failure the control is laid over the text box instead.
        ''' </summary>
        Public Sub InsertControl(ByVal Control As Control, ByVal Position As Integer)
            If Control Is Nothing Then Exit Sub

            Try
                Dim ClsId As Guid = Marshal.GenerateGuidForType(Control.GetType)
                Dim lpLockBytes As ILockBytes = Nothing
                ' Storage chain: a memory ILockBytes, then a compound IStorage on top of it; both
                ' are released after InsertObject.
                CreateILockBytesOnHGlobal(IntPtr.Zero, True, lpLockBytes)

                Dim ClientSite As IOleClientSite
                Dim Storage As IStorage = Nothing

                StgCreateDocfileOnILockBytes(lpLockBytes, _
                    &H1000 Or &H2 Or &H10, 0, Storage)

                ClientSite = Nothing
                ' The client site comes from this rich edit control itself, so the inserted object
                ' reports to it.
                IRichEditOle.GetClientSite(ClientSite)

                Dim reObject As New REOBJECT()
                reObject.cp = Position
                reObject.clsid = ClsId
                reObject.pstg = Storage
                ' poleobj takes a raw IUnknown pointer obtained for the managed control.
                reObject.poleobj = Marshal.GetIUnknownForObject(Control)
                reObject.polesite = ClientSite
                reObject.dvAspect = 1
                reObject.dwFlags = 2
                reObject.dwUser = 1

                ' Places the object at reObject.cp; the local references to the lock bytes, client
                ' site and storage are released right after.
                IRichEditOle.InsertObject(reObject)

                Marshal.ReleaseComObject(lpLockBytes)
                Marshal.ReleaseComObject(ClientSite)
                Marshal.ReleaseComObject(Storage)
            Catch
                ' Without RichEdit OLE (Mono) the control stays with its parent and is laid over the
                ' text box, at the right end of the line that holds Position.
                If Control.Parent Is Nothing Then Exit Try
                Dim Place As Point = _RichEdit.GetPositionFromCharIndex(Position)
                Place.X = _RichEdit.ClientSize.Width - Control.Width - 4
                Control.Location = Control.Parent.PointToClient(_RichEdit.PointToScreen(Place))
                Control.BringToFront()
            End Try
        End Sub


        ''' <summary>
        ''' Like InsertControl, every failure is swallowed, so without RichEdit OLE (under Mono)
        ''' the text goes on without the picture. The static object is built from the DataObject's
        ''' bitmap using its mpFormatetc, and success is judged only by iObj, not by hresult.
        ''' </summary>
        Public Sub InsertImage(ByVal Control As DataObject, ByVal Position As Integer)
            If Control Is Nothing Then Exit Sub

            Try
            Dim lpLockBytes As ILockBytes = Nothing

            Dim Storage As IStorage = Nothing

            CreateILockBytesOnHGlobal(IntPtr.Zero, True, lpLockBytes)


            StgCreateDocfileOnILockBytes(lpLockBytes, _
    &H1000 Or &H2 Or &H10, 0, Storage)

            Dim ClientSite As IOleClientSite = Nothing

            IRichEditOle.GetClientSite(ClientSite)
            Dim Clsid As Guid = Marshal.GenerateGuidForType(Control.GetType())
            Dim iid As New Guid("{00000112-0000-0000-C000-000000000046}"), adviseSink As New Guid("{0000010e-0000-0000-C000-000000000046}"), undefined As New Guid("{00000000-0000-0000-C000-000000000046}")
            Dim iObj As Object = Nothing

            Dim hresult As Integer = OleCreateStaticFromData(Control, iid, 2, Control.mpFormatetc, ClientSite, Storage, iObj)
            ' A Nothing iObj means creation failed, and the method returns with nothing inserted.
            If iObj Is Nothing Then
                Exit Sub
            End If
            ' Marks the static object as contained before it is handed to the control.
            OleSetContainedObject(iObj, True)
            Dim reObject As New REOBJECT()

            reObject.cp = Position
            reObject.clsid = Clsid
            reObject.pstg = Storage
            reObject.poleobj = Marshal.GetIUnknownForObject(iObj)

            reObject.polesite = ClientSite
            reObject.dvAspect = 1

            reObject.dwFlags = 2
            reObject.dwUser = 1


            IRichEditOle.InsertObject(reObject)

            Marshal.ReleaseComObject(lpLockBytes)

            Marshal.ReleaseComObject(ClientSite)

            Marshal.ReleaseComObject(Storage)

            Marshal.ReleaseComObject(iObj)
            Catch : End Try

        End Sub


#Region " Add-In Interop "



#End Region
    End Class

#End Region
End Class

''' <summary>
''' Managed form of the native REOBJECT passed to IRichEditOle.InsertObject; it is a class with
''' sequential layout, so the fields must keep this order.
''' </summary>
<StructLayout(LayoutKind.Sequential)> _
Public Class REOBJECT
    Public cbStruct As Integer
    Public cp As Integer
    Public clsid As Guid
    Public poleobj As IntPtr
    Public pstg As IStorage
    Public polesite As IOleClientSite
    ''' <summary>
    ''' Two Integer fields, the same layout as a native SIZEL; both insert methods leave it at zero.
    ''' </summary>
    Public sizel As Size
    Public dvAspect As UInteger
    Public dwFlags As UInteger
    Public dwUser As UInteger
    Public Sub New()
        ' The native side checks cbStruct, so every new instance sets it from the marshaled size
        ' of this class.
        cbStruct = Marshal.SizeOf(GetType(REOBJECT))
    End Sub
End Class

#Region " Add In Interop "
<StructLayout(LayoutKind.Sequential), ComVisible(False)> _
    Public NotInheritable Class STATDATA

        <MarshalAs(UnmanagedType.U4)> Public advf As Integer ' ADVF
        <MarshalAs(UnmanagedType.U4)> Public dwConnection As Integer ' DWORD
        Public Sub New()
        End Sub
    End Class

Public Enum CLIPFORMAT As Short
    CF_BITMAP = 2
End Enum

<ComImport(), Guid("00020D00-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IRichEditOle
    Function GetClientSite(ByRef lplpolesite As IOleClientSite) As Integer
    Function GetObjectCount() As Integer
    Function GetLinkCount() As Integer
    Function GetObject(ByVal iob As Integer, <[In](), Out()> ByVal lpreobject As REOBJECT, ByVal dwFlags As Integer) As Integer
    Function InsertObject(<[In]()> ByVal lpreobject As REOBJECT) As Integer
End Interface

<ComImport(), Guid("00000118-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IOleClientSite
End Interface

<ComImport(), Guid("0000000B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IStorage
End Interface

<ComImport(), Guid("0000000A-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface ILockBytes
End Interface

<ComImport(), Guid("0000010E-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface IDataObject
    <PreserveSig()> Function GetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger
    <PreserveSig()> Function GetDataHere(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM) As UInteger
    <PreserveSig()> Function QueryGetData(ByRef pFormatetc As FORMATETC) As UInteger
    <PreserveSig()> Function GetCanonicalFormatEtc(ByRef pFormatetcIn As FORMATETC, ByRef pFormatetcOut As FORMATETC) As UInteger
    <PreserveSig()> Function SetData(ByRef pFormatetc As FORMATETC, ByRef pMedium As STGMEDIUM, ByVal fRelease As Boolean) As UInteger
    <PreserveSig()> Function EnumFormatEtc(ByVal dwDirection As UInteger, ByVal penum As IEnumFORMATETC) As UInteger
    <PreserveSig()> Function DAdvise(ByRef pFormatetc As FORMATETC, ByVal advf As Integer, ByVal pAdvSink As IAdviseSink, ByRef pdwConnection As UInteger) As UInteger
    <PreserveSig()> Function DUnadvise(ByVal dwConnection As UInteger) As UInteger
    <PreserveSig()> Function EnumDAdvise(ByRef ppenumAdvise As IEnumSTATDATA) As UInteger
End Interface

#End Region
