''' <summary>
''' Appends dated, location-tagged error entries to a per-day text log in the running assembly's
''' folder, which comes from GetStartUpPath; any failure inside the Try is swallowed, so a failed
''' write is silently lost.
''' </summary>
Public Class clsUtility
    Public Shared Function GetStartUpPath() As String
        Dim strFilePath As String = ""

        ' The folder of the first module's full path serves as the start-up folder.
        strFilePath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
        Return strFilePath
    End Function
    Public Shared Sub WriteToLogFile(ByVal location As String, ByVal err As String)
        'Open or create log file for this division
        Dim fs1 As System.IO.FileStream = Nothing
        Dim fs As System.IO.FileStream = Nothing
        Dim logFilename As String
        Dim w As System.IO.StreamWriter = Nothing
        Dim sw As System.IO.StreamWriter = Nothing

        Try
            ' The dd-MM-yy stamp names one file per calendar day, so each day's entries accumulate
            ' together.
            logFilename = clsUtility.GetStartUpPath() & "\Log_" & Format(Today(), "dd-MM-yy") & ".txt"

            ' OpenOrCreate only ensures the file exists before the separate Append pass; nothing
            ' is written here.
            fs1 = New System.IO.FileStream(logFilename, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
            w = New System.IO.StreamWriter(fs1)
            w.Close()
            fs1.Close()

            fs = New System.IO.FileStream(logFilename, System.IO.FileMode.Append, System.IO.FileAccess.Write)
            sw = New System.IO.StreamWriter(fs)
            sw.WriteLine("")
            sw.WriteLine(Now)
            sw.WriteLine("--------------------------------------------")
            ' The caller's location and message share one line between two dashed rules.
            sw.WriteLine(location & ", " & err)
            sw.WriteLine("--------------------------------------------")
            sw.Close()
            fs.Close()
        Catch ex As Exception
            'If file is opened by somebody just move on....at least we tried.....
        End Try
    End Sub
End Class
