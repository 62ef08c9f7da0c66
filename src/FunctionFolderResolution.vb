''' <summary>
''' Turns a path into a multi-line outline for messages, one backslash-separated segment per line.
''' The root goes on the first line after HeadTitle: the drive plus its first folder, or \\server
''' for a UNC path. Every later line is indented by Level * TabSpace + HeadSpace spaces and keeps
''' its leading backslash. An empty path returns "".
''' </summary>
Module FunctionFolderResolution
    Public Function FuncFolderResolution(ByVal CallModule As String _
                                         , ByVal TargetPathName As String _
                                         , ByVal HeadTitle As String _
                                         , ByVal HeadSpace As Integer _
                                         , ByVal TabSpace As Integer) As String

        If TargetPathName = "" Then
            Return ""
        End If

        Dim SetBackSlash As String = "\"

        Dim PathNameLoop As String = TargetPathName

        Dim PathNameResult As String

        Dim Level As Integer = 0

        If Left(PathNameLoop, 2) = "\\" Then
            If InStr(3, PathNameLoop, SetBackSlash) = 0 Then
                Return HeadTitle & PathNameLoop
            End If
            PathNameResult = HeadTitle & Left(PathNameLoop, InStr(3, PathNameLoop, SetBackSlash) - 1) & vbCrLf
            PathNameLoop = Right(PathNameLoop, Len(PathNameLoop) - InStr(3, PathNameLoop, SetBackSlash) + 1)
        Else
            ' Starting the search at 4 skips a drive's own backslash. A path with no further one,
            ' such as "C:\", comes back on one line.
            If InStr(4, PathNameLoop, SetBackSlash) = 0 Then
                Return HeadTitle & PathNameLoop
            End If
            PathNameResult = HeadTitle & Left(PathNameLoop, InStr(4, PathNameLoop, SetBackSlash) - 1) & vbCrLf
            PathNameLoop = Right(PathNameLoop, Len(PathNameLoop) - InStr(4, PathNameLoop, SetBackSlash) + 1)
        End If

        ' With HeadTitle "", HeadSpace 2 and TabSpace 2, "C:\A\B\c.txt" gives "C:\A", then "\B"
        ' after 4 spaces, then "\c.txt" after 6.
        Do Until InStr(2, PathNameLoop, SetBackSlash) = 0
            Level = Level + 1
            PathNameResult = PathNameResult & Space(Level * TabSpace + HeadSpace) & Left(PathNameLoop, InStr(2, PathNameLoop, SetBackSlash) - 1) & vbCrLf
            PathNameLoop = Right(PathNameLoop, Len(PathNameLoop) - InStr(2, PathNameLoop, SetBackSlash) + 1)
        Loop

        PathNameResult = PathNameResult & Space((Level + 1) * TabSpace + HeadSpace) & PathNameLoop

        Return PathNameResult

    End Function
End Module
