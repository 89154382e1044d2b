''' <summary>The notices that the screens show to the user.</summary>
Module mdlMsg
    ''' <summary>Shows the message with that style and title; the box centres its text itself.</summary>
    Public Function Thongbao(ByVal message As String, ByVal style As MsgBoxStyle, ByVal title As String, ByVal align As ContentAlignment) As MsgBoxResult
        Return MsgBox(message, style, title)
    End Function
End Module
