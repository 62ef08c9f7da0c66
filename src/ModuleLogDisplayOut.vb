''' <summary>
''' Appends timestamped trace lines to a text file on the desktop, but only while LogDisplayOutFlag
''' is set by the /LogDisplayOut argument.
''' </summary>
Module ModuleLogDisplayOut
    Private LogDisplayOutPathName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
    ''' <summary>
    ''' Fixed when this module's fields are first initialised, so the name carries that moment's
    ''' date, time and ProgramTitle.
    ''' </summary>
    Private LogDisplayOutFileName As String = ProgramTitle & "_LogDisplayOut " & Format(Now, "yyyy_MM_dd") & " " & System.DateTime.Now.ToString("HH_mm_ss") & ".txt"
    Private LogFileDeleteFlag As Boolean = False

    Public Sub LogDisplayOut(CallModule As String, LogData As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        If LogDisplayOutFlag = True Then
            ' Only the first call in a run may delete an existing file of the same name; later
            ' calls append.
            If LogFileDeleteFlag = False And System.IO.File.Exists(LogDisplayOutPathName & "\" & LogDisplayOutFileName) Then
                System.IO.File.Delete(LogDisplayOutPathName & "\" & LogDisplayOutFileName)
            End If
            LogFileDeleteFlag = True
            Dim writer As New System.IO.StreamWriter(LogDisplayOutPathName & "\" & LogDisplayOutFileName, True, System.Text.Encoding.GetEncoding("Shift_JIS"))
            writer.Write(Format(Now, "yyyy/MM/dd") & "  " & System.DateTime.Now.ToString("HH:mm:ss.fff") & "  " & LogData & vbCrLf)
            writer.Close()
        End If
    End Sub

End Module
