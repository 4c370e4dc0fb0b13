' Stand-in for the Windows Script Host object WScript.Network: sets the default printer through CUPS (lpoptions -d).
<Runtime.InteropServices.ProgId("WScript.Network")>
Public Class Network

    Public Sub SetDefaultPrinter(_PrinterName As String)
        Using p As Process = Process.Start(New ProcessStartInfo("lpoptions", "-d """ & _PrinterName & """") With {.UseShellExecute = False})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New ArgumentException(_PrinterName)
        End Using
    End Sub

End Class
