'''<summary>
'''  스트롱 타입 리소스 클래스. 이 클래스는 코드를 통해 정적 속성을 추가, 제거 또는 변경할 수 있습니다.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Class Resource_Messenger
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  이 클래스에서 사용하는 캐시된 ResourceManager 인스턴스를 반환합니다.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resource_Messenger", GetType(Resource_Messenger).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  이 스트롱 타입 리소스 클래스를 사용하여 모든 리소스 조회에 대한 현재 스레드의 CurrentUICulture
    '''  속성을 재정의합니다.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 다른작업중상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("다른작업중상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 다른작업중아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("다른작업중아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 닫기1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("닫기1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 닫기2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("닫기2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 닫기3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("닫기3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_다중대화방아이콘() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_다중대화방아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_대화상대() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_대화상대", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_배경버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_배경버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_보내기버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_보내기버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_빈공간() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_빈공간", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_사용자상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_사용자상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_시작점() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_시작점", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_원격제어() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_원격제어", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_중간상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_중간상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_첨부파일() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_첨부파일", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_투명도조절배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_투명도조절배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_파일전송구분선() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_파일전송구분선", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_하단막대() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_하단막대", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 대화창_화상채팅() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("대화창_화상채팅", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_그룹비활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_그룹비활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_그룹활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_그룹활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_내사진() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_내사진", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로고() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로고", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인취소1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인취소1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인취소2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인취소2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_로그인취소3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_로그인취소3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_상단바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_상단바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_상단이미지() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_상단이미지", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_조직도비활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_조직도비활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_조직도활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_조직도활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_즐겨찾기비활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_즐겨찾기비활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_즐겨찾기활성화버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_즐겨찾기활성화버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_쪽지() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_쪽지", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_크기조절() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_크기조절", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_하단검색버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_하단검색버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_하단바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_하단바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_하단상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_하단상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_하단이미지() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_하단이미지", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 메인화면_환경설정() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("메인화면_환경설정", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 받은쪽지_대화() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("받은쪽지_대화", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 받은쪽지_첨부파일다운로드() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("받은쪽지_첨부파일다운로드", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 받은쪽지_크기조절() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("받은쪽지_크기조절", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 받은쪽지_하단상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("받은쪽지_하단상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 사원리스트_취소() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("사원리스트_취소", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 사원리스트_취소_흐림() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("사원리스트_취소_흐림", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 사원리스트_확인() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("사원리스트_확인", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 사원리스트_확인_흐림() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("사원리스트_확인_흐림", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 상단배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("상단배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_대화하기() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_대화하기", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_로그인() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_로그인", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_원격제어() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_원격제어", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_쪽지() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_쪽지", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_초대() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_초대", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_파일전송() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_파일전송", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 알림창_화상채팅() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("알림창_화상채팅", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 오프라인상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("오프라인상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 오프라인아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("오프라인아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 온라인상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("온라인상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 온라인아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("온라인아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 외근중상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("외근중상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 외근중아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("외근중아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 원격제어_디스플레이() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("원격제어_디스플레이", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 원격제어_잠금() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("원격제어_잠금", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 원격제어_잠금해제() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("원격제어_잠금해제", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 이전크기1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("이전크기1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 이전크기2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("이전크기2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 이전크기3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("이전크기3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 인코딩바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("인코딩바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 인코딩바_비활성화() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("인코딩바_비활성화", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 인코딩바배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("인코딩바배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 자리비움상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("자리비움상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 자리비움아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("자리비움아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_검색버튼() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_검색버튼", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_대화함() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_대화함", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_삭제() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_삭제", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_새쪽지() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_새쪽지", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_전달() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_전달", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_중간상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_중간상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_중간타이틀() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_중간타이틀", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_크기조절() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_크기조절", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_프로필() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_프로필", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_하단상태바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_하단상태바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보관함_회신() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보관함_회신", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보내기_글꼴() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보내기_글꼴", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보내기_받는사람추가() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보내기_받는사람추가", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 쪽지보내기_파일() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("쪽지보내기_파일", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최대화1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최대화1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최대화2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최대화2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최대화3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최대화3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최소화1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최소화1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최소화2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최소화2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 최소화3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("최소화3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 취소() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("취소", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 취소_흐림() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("취소_흐림", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 타이틀바() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("타이틀바", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 타이틀아이콘() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("타이틀아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 통화중상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("통화중상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 통화중아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("통화중아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 프로그램정보창_배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("프로그램정보창_배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 프로필_내사진() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("프로필_내사진", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 프로필_배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("프로필_배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 화상채팅_배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("화상채팅_배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 화상채팅_작은배경() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("화상채팅_작은배경", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 확인() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("확인", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 확인_흐림() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("확인_흐림", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Bitmap 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 회의중상태() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("회의중상태", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  System.Drawing.Icon 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 회의중아이콘() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject("회의중아이콘", resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  System.IO.UnmanagedMemoryStream 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 효과음_대화창() As System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("효과음_대화창", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  System.IO.UnmanagedMemoryStream 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 효과음_로그인() As System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("효과음_로그인", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  System.IO.UnmanagedMemoryStream 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 효과음_알림() As System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("효과음_알림", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  System.IO.UnmanagedMemoryStream 형식의 지역화된 리소스를 찾습니다.
    '''</summary>
    Friend Shared ReadOnly Property 효과음_쪽지() As System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("효과음_쪽지", resourceCulture)
        End Get
    End Property
End Class
