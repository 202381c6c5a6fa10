Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports VPN_Connector
Imports Xunit

' The program's jobs, run through its own classes. The test command sets HOME to a fresh folder; the tests
' run in their own output folder, which holds a copy of the rasdial stand-in.
Public Class JobTests
    ''' <summary>
    ''' Form1 writes connection.pbk and disconnect.bat to this folder, as the tests read them back
    ''' from here.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "vpnconnector")
    Private Shared ReadOnly Record As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".rasdial-connection")

    ''' <summary>
    ''' Deleting the record first means a state file left by an earlier test cannot make a failed
    ''' dial look connected; callers dispose the returned form through Using.
    ''' </summary>
    Private Shared Function Connected(host As String, user As String, password As String) As Form1
        File.Delete(Record)
        Dim form As New Form1()
        form.Show()
        form.host.Text = host
        form.usrname.Text = user
        form.pswrd.Text = password
        form.cnct.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub StartShowsTheConnectWindow()
        Dim title As String = Nothing, connectOn As Boolean, disconnectOn As Boolean, shown As Form = Nothing
        ' Idle fires once the message loop runs with the startup window up; closing that window
        ' ends Run, so the test can go on to its asserts.
        Dim onIdle As EventHandler = Sub()
                                         shown = Application.OpenForms(0)
                                         title = shown.Text
                                         connectOn = DirectCast(shown, Form1).cnct.Enabled
                                         disconnectOn = DirectCast(shown, Form1).dcnct.Enabled
                                         shown.Close()
                                     End Sub
        AddHandler Application.Idle, onIdle
        Try
            Call New Global.VPN_Connector.My.MyApplication().Run(New String() {})
        Finally
            ' Removing the handler keeps later Idle events in other tests from reaching this
            ' closure.
            RemoveHandler Application.Idle, onIdle
        End Try
        Assert.IsType(Of Form1)(shown)
        Assert.Equal("GTvPn", title)
        Assert.True(connectOn)
        Assert.False(disconnectOn)
    End Sub

    <Fact>
    Public Sub ConnectWritesThePhonebookAndDials()
        ' The backslash, quotes and spaces in the user name and password check that these values
        ' reach rasdial unchanged.
        Using form As Form1 = Connected("vpn.example.org", "dom\""ann"" x", "se cret\")
            Dim phonebook As String = File.ReadAllText(Path.Combine(Folder, "connection.pbk"))
            Assert.Contains("[VPN]" & vbNewLine, phonebook)
            Assert.EndsWith(vbNewLine & "PhoneNumber=vpn.example.org", phonebook)
            Assert.Equal({"VPN", "vpn.example.org", "dom\""ann"" x"}, File.ReadAllLines(Record))
            Assert.False(form.cnct.Enabled)
            Assert.True(form.dcnct.Enabled)
        End Using
        ' With no host rasdial fails, and the window stays ready to connect.
        Using form As Form1 = Connected("", "ann", "secret")
            Assert.True(form.cnct.Enabled)
            Assert.False(form.dcnct.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DisconnectWritesTheBatchBesideThePhonebook()
        Using form As Form1 = Connected("vpn.example.org", "ann", "secret")
            ' Only Windows' command interpreter runs a .bat: under Mono its start is refused.
            Assert.Throws(Of Win32Exception)(Sub() form.dcnct.PerformClick())
            ' The batch file is already written when starting it throws, so its text can still be
            ' checked.
            Assert.Equal("rasdial/d", File.ReadAllText(Path.Combine(Folder, "disconnect.bat")))
        End Using
    End Sub
End Class
