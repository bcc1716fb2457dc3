Module ZCMESSAGE

    ''' <summary>
    ''' Shows a message box. The first letter of StrCode picks the box: I information, E exclamation,
    ''' C critical (also written to the log), Q question with Yes/No ("Qその他2" defaults to No).
    ''' The rest of the code completes the text: "未入力" and "実行" add their endings, "その他" keeps
    ''' the text as given. An empty title means the program name.
    ''' </summary>
    Public Function M_Msg(ByVal StrCode As String, ByVal StrText As String, ByVal StrTitle As String) As MsgBoxResult
        Dim style As MsgBoxStyle

        Select Case StrCode.Substring(1)
            Case "未入力"
                StrText = StrText & "入力されていません。"
            Case "実行"
                StrText = StrText & "実行しますか？"
        End Select
        If StrTitle = "" Then
            StrTitle = PTstrAPPN
        End If

        Select Case StrCode.Substring(0, 1)
            Case "E"
                style = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
            Case "C"
                style = MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly
                ZCCOMMON.C_LOG_Create(0, StrTitle & vbCrLf & StrText)
            Case "Q"
                style = MsgBoxStyle.Question Or MsgBoxStyle.YesNo
                If StrCode = "Qその他2" Then
                    style = style Or MsgBoxStyle.DefaultButton2
                End If
            Case Else
                style = MsgBoxStyle.Information Or MsgBoxStyle.OkOnly
        End Select

        Return MsgBox(StrText, style, StrTitle)
    End Function

End Module
