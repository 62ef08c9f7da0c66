''' <summary>
''' Builds a string of RepeatCount copies of RepeatCharacter's first character, such as the 158-dash
''' log separators.
''' </summary>
Module FunctionCharacterRepeat
    Public Function FuncCharacterRepeat(ByVal CallModule As String, ByVal RepeatCharacter As String, ByVal RepeatCount As Integer) As String
        Dim ThisSubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Return New String(CType(RepeatCharacter, Char), RepeatCount)

    End Function
End Module
