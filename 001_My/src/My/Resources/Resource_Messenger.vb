Namespace My.Resources

    '디자이너가 My.Resources.Resource_Messenger 로 부르는 리소스 (전역 Resource_Messenger 와 같습니다)
    Friend Class Resource_Messenger
        Inherits Global.Resource_Messenger
    End Class

End Namespace
