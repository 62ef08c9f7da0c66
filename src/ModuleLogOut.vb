''' <summary>
''' Appends timestamped lines to ProgramTitle_LogOut.txt on the desktop while LogOutFlag is set by
''' the /LogOut argument.
''' </summary>
Module ModuleLogOut
    Private LogFileDeleteFlag As Boolean = False

    Public Sub LogxOut(CallModule As String, LogData As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        If LogOutFlag = True Then
            Dim LogPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
            Dim LogFileName As String = ProgramTitle & "_LogOut.txt"
            ' The file name is fixed, so the first write of each run deletes the previous run's
            ' log and later writes append to the new one.
            If LogFileDeleteFlag = False And System.IO.File.Exists(LogPathName & "\" & LogFileName) Then
                System.IO.File.Delete(LogPathName & "\" & LogFileName)
            End If
            LogFileDeleteFlag = True
            Dim writer As New System.IO.StreamWriter(LogPathName & "\" & LogFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))
            writer.Write(Format(Now, "yyyy/MM/dd") & "  " & System.DateTime.Now.ToString("HH:mm:ss.fff") & "  " & LogData & vbCrLf)
            writer.Close()
        End If
    End Sub

End Module
