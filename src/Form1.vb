' Connects and disconnects a Windows VPN by running rasdial. Connect writes a one-entry phonebook
' under My Documents that points at the typed host, then dials that entry with the typed user name
' and password. The Connect and Disconnect buttons swap only when rasdial exits with zero.
' Disconnect runs a generated batch file and always swaps the buttons back.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form1
    Private Sub cnct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnct.Click
        If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector") Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector")
        End If
        ' The file is overwritten on each click, and its section name must match the entry name
        ' "VPN" that rasdial is given below.
        File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector\connection.pbk", "[VPN]" & vbNewLine & "MEDIA=rastapi" & vbNewLine & "Port=VPN2-0" & vbNewLine & "Device=WAN Miniport (IKEv2)" & vbNewLine & "DEVICE=vpn" & vbNewLine & "PhoneNumber=" & host.Text)
        Dim customProcess As New Process
        customProcess.StartInfo.FileName = "rasdial.exe"
        customProcess.StartInfo.Arguments = QuoteArgument("VPN") & " " & QuoteArgument(usrname.Text) & " " & QuoteArgument(pswrd.Text) & " /phonebook:" & QuoteArgument(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector\connection.pbk")
        customProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        customProcess.Start()
        ' Blocks the UI thread until rasdial exits, so the buttons swap only afterwards, and only if it connected.
        customProcess.WaitForExit()

        ' A nonzero exit code leaves both buttons as they were, so the user can retry.
        If customProcess.ExitCode = 0 Then
            cnct.Enabled = False
            dcnct.Enabled = True
        End If
        customProcess.Dispose()
    End Sub

    Private Shared Function QuoteArgument(ByVal value As String) As String
        ' Doubles any backslashes before a quote and escapes the quote, so a quote typed in a
        ' field stays part of one argument. For example, a\"b becomes a\\\"b.
        Dim escaped As String = Regex.Replace(value, "(\\*)""", "$1$1\""")
        ' Doubles trailing backslashes so they don't escape the closing quote. For example,
        ' C:\dir\ becomes C:\dir\\.
        escaped = Regex.Replace(escaped, "(\\+)$", "$1$1")
        Return ControlChars.Quote & escaped & ControlChars.Quote
    End Function

    Private Sub dcnct_Click(sender As Object, e As EventArgs) Handles dcnct.Click
        File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector\disconnect.bat", "rasdial/d")
        Dim customProcess As New Process
        customProcess.StartInfo.FileName = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\vpnconnector\disconnect.bat"
        customProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        customProcess.Start()
        customProcess.WaitForExit()
        customProcess.Dispose()
        ' The buttons are reset whatever the batch file's exit code was.
        cnct.Enabled = True
        dcnct.Enabled = False

    End Sub
End Class
