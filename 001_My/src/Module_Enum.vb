Module Module_Enum

    '필드 구분자
    Public Const vbStx As String = Chr(2)

    '로그인 상태 (0 오프라인 ~ 6 외근 중), 파일마다 다른 이름으로 씁니다.
    Public Enum LoginStateType
        Offline = 0
        Online = 1
        Away = 2
        Work = 3
        Telephone = 4
        Meeting = 5
        OutOfOffice = 6

        OfflineState = 0
        OnlineState = 1
        AwayState = 2
        WorkingState = 3
        PhoneState = 4
        MeetingState = 5
        FieldState = 6

        오프라인 = 0
        온라인 = 1
        자리비움 = 2
        다른_작업_중 = 3
        통화_중 = 4
        회의_중 = 5
        외근_중 = 6
    End Enum

    Public Enum UserLoginStateType
        LoginState_Offline = 0
        LoginState_Online = 1
        LoginState_Leave = 2
        LoginState_Busy = 3
        LoginState_Calling = 4
        LoginState_Conferencing = 5
        LoginState_Work = 6
    End Enum

    Public Enum LoginRange
        Offline = 0
    End Enum

    '대화창 메시지 종류 (OutternalDisplayMessage 의 SystemMessageType)
    Public Enum MessageType
        Notice = 1
        SendFile = 2
        RemoteControlHelp = 4
        VideoChatting = 6
    End Enum

    Public Enum IconNum
        메시지_원격제어요청 = 3
        RemoteControl = 4
        메시지_화상채팅요청 = 5
        VideoAudio = 6
    End Enum

    '트리 사용자 표시 방법 (UserViewType)
    Public Enum ViewType
        POSITION = 0
        ID = 1
        NAME = 2
    End Enum

    '받을 파일 (Form_Dialog.FileGetInfoList().Mode): 제안 1, 받기를 눌러 첫 조각을 기다림 2, 받는 중 3
    Public Enum FileGetMode
        FileWaitOK = 2
        FileDownload = 3
    End Enum

    '다중 대화방 (Form_Dialog.DialogType)
    Public Enum DialogTypeValue
        MultiChat = 1
    End Enum

    Public Enum DialogTypeEnum
        MultipleDialog = 1
    End Enum

    Public Enum DialogTypeCode
        MultiDialog = 1
    End Enum

    '공지 메시지 출력 (글자색, 메시지 종류, 입력 구분)
    Public Enum DialogDisplayType
        NoticeMessage = 0
    End Enum

    Public Enum DialogMsgPosition
        MyLeft = 1
    End Enum

    Public Enum DialogInputType
        None = 0
    End Enum

    '쪽지 보관함 화면 (Form_MemoBox.DisplayType)
    Public Enum DisplayList
        대화내용보기 = 4
    End Enum

End Module
