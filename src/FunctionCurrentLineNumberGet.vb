''' <summary>
''' Returns the calling statement's line number, which the CallerLineNumber attribute fills in when
''' the argument is omitted.
''' </summary>
Module FunctionCurrentLineNumberGet
    Public Function FuncCurrentLineNumberGet(<System.Runtime.CompilerServices.CallerLineNumber> Optional ByVal CallerLineNumber As Integer = 0) As Integer
        Dim ThisSubName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Return CallerLineNumber
    End Function
End Module
