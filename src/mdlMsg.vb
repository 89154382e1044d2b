''' <summary>The notices that the screens show to the user.</summary>
Module mdlMsg
    ''' <summary>Shows the message with that style and title; the box centres its text itself.</summary>
    Public Sub Thongbao(ByVal message As String, ByVal style As MsgBoxStyle, ByVal title As String, ByVal align As ContentAlignment)
        MsgBox(message, style, title)
    End Sub
End Module
