' Stand-in for Windows' remote-access dialer (rasdial.exe), so that VPN Connector's Connect runs off Windows.
' It dials nothing: it reads the phonebook entry and keeps the one connection it "makes" in the state file
' ~/.rasdial-connection (entry, host and user name, one a line), which "rasdial /d" removes.
Imports System.IO

Module Rasdial
    Function Main(ByVal args() As String) As Integer
        Dim state As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".rasdial-connection")
        Dim last As String = If(args.Length > 0, args(args.Length - 1).ToLowerInvariant(), "")
        ' Any call whose last argument is /d or /disconnect removes the one stored connection,
        ' whatever entry name comes first; rasdial itself disconnects the named entry.
        If args.Length <= 2 AndAlso (last = "/d" OrElse last = "/disconnect") Then
            If Not File.Exists(state) Then
                Console.Error.WriteLine("No connection to disconnect.")
                Return 1
            End If
            Dim entryName As String = File.ReadAllLines(state)(0)
            File.Delete(state)
            Console.WriteLine("Disconnected " & entryName & ".")
            Return 0
        End If

        ' Only the four-argument dial form is accepted, so running with no arguments prints usage
        ' and returns 1, where rasdial itself lists the current connections.
        If args.Length <> 4 OrElse Not last.StartsWith("/phonebook:") Then
            Console.Error.WriteLine("Usage: rasdial <entry> <user> <password> /phonebook:<file> | rasdial [<entry>] /d")
            Return 1
        End If
        Dim entry As String = args(0), phonebook As String = args(3).Substring("/phonebook:".Length)
        If Not File.Exists(phonebook) Then
            Console.Error.WriteLine("Phonebook not found: " & phonebook)
            Return 1
        End If
        Dim inEntry As Boolean = False, found As Boolean = False, host As String = ""
        For Each line As String In File.ReadAllLines(phonebook)
            If line.StartsWith("[") Then
                inEntry = String.Equals(line.Trim(), "[" & entry & "]", StringComparison.OrdinalIgnoreCase)
                found = found OrElse inEntry
            ElseIf inEntry AndAlso line.StartsWith("PhoneNumber=", StringComparison.OrdinalIgnoreCase) Then
                host = line.Substring("PhoneNumber=".Length).Trim()
            End If
        Next
        If Not found Then
            Console.Error.WriteLine("Entry " & entry & " not found in " & phonebook)
            Return 1
        End If
        If host = "" Then
            Console.Error.WriteLine("Entry " & entry & " has no PhoneNumber.")
            Return 1
        End If
        File.WriteAllLines(state, {entry, host, args(1)})
        Console.WriteLine("Connected " & entry & " to " & host & " as " & args(1) & ".")
        Return 0
    End Function
End Module
