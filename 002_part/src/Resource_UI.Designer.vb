Namespace My.Resources

'''<summary>
'''  스트롱 타입 리소스 클래스입니다. Resource_UI.resx 의 이미지와 설치할 파일을 돌려줍니다.
'''</summary>
Friend Class Resource_UI

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("Resource_UI", GetType(Resource_UI).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    Friend Shared ReadOnly Property 닫기1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기1", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 닫기2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기2", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 닫기3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("닫기3", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 최소화1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화1", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 최소화2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화2", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 최소화3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("최소화3", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 타이틀바() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("타이틀바", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_하단상태바() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_하단상태바", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_로고() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_로고", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_설치시작1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작1", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_설치시작2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작2", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_설치시작3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_설치시작3", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_제거시작1() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작1", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_제거시작2() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작2", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 메인화면_제거시작3() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("메인화면_제거시작3", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property 진행바() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("진행바", resourceCulture), System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property Core_Messenger() As Byte()
        Get
            Return CType(ResourceManager.GetObject("Core_Messenger", resourceCulture), Byte())
        End Get
    End Property

    Friend Shared ReadOnly Property Core_Messenger_Update() As Byte()
        Get
            Return CType(ResourceManager.GetObject("Core_Messenger_Update", resourceCulture), Byte())
        End Get
    End Property

    Friend Shared ReadOnly Property DirectShowLib() As Byte()
        Get
            Return CType(ResourceManager.GetObject("DirectShowLib", resourceCulture), Byte())
        End Get
    End Property
End Class

End Namespace
