Module ZCVALOPE

    ''' <summary>
    ''' The integer of a value, or 0 when it is no number.
    ''' </summary>
    Public Function V_ToInt(ByVal objVal As Object) As Integer
        Dim intVal As Integer = 0
        Integer.TryParse(V_ToStr(objVal), intVal)
        Return intVal
    End Function

    ''' <summary>
    ''' "" for Nothing or DBNull, else the text of the value.
    ''' </summary>
    Public Function V_ToStr(ByVal objVal As Object) As String
        If IsNothing(objVal) OrElse IsDBNull(objVal) Then
            Return ""
        End If
        Return objVal.ToString
    End Function

    ''' <summary>
    ''' The Boolean of True/False or "True"/"False"; False for empty or DBNull.
    ''' </summary>
    Public Function V_ToBoo(ByVal objVal As Object) As Boolean
        Dim booVal As Boolean = False
        Boolean.TryParse(V_ToStr(objVal), booVal)
        Return booVal
    End Function

End Module
