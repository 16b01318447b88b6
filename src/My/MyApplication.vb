Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
Partial Class MyApplication
    ''' <summary>
    ''' Writes a crash dump file when the program crashes.
    ''' </summary>
    ''' <param name="sender">Program sender.</param>
    ''' <param name="e">Event arguments.</param>
    ''' <remarks>If a crash occurred, this is triggered.</remarks>
    Sub CrashDump(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' Only one dump per second is possible, since the name has one-second resolution and an
        ' existing file with that name means this crash is not written.
        If Not System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\crashdump_" & DateTimeFileFormat() & ".txt") Then
            Dim crashFile As New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\crashdump_" & DateTimeFileFormat() & ".txt")
            ' ToString includes the exception type, message, inner exceptions and stack trace.
            crashFile.Write(e.Exception.ToString)
            crashFile.Flush()
            crashFile.Close()
            crashFile.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Formats the current time and date in a file-friendly format.
    ''' </summary>
    ''' <returns>String containing the formatted date and time.</returns>
    ''' <remarks>File paths cannot start with symbols and must be alphanumeric</remarks>
    Function DateTimeFileFormat() As String
        ' Fields are not zero-padded, so 9:05:02 becomes 9_5_2.
        DateTimeFileFormat = DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Year & "-" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second
    End Function
End Class
End Namespace
