' Stand-in for the database program msaccess.exe, a whole host program that is not rebuilt here.
' It opens the database file named by its last argument in Debian's sqlite3 shell, on the
' terminal that it runs in, and returns when that shell ends. A missing file is reported, not
' created.
Module MsAccess

    Function Main(ByVal Argumente As String()) As Integer
        ' The database arrives as "<folder>\Krankenhaus.mdb".
        Dim Datenbank As String = Argumente(Argumente.Length - 1).Replace("\", "/")
        If Not IO.File.Exists(Datenbank) Then
            Console.Error.WriteLine("msaccess stand-in: " & Datenbank & " not found")
            Return 1
        End If
        Dim Sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & Datenbank & """") With {.UseShellExecute = False})
        Sqlite.WaitForExit()
        Return Sqlite.ExitCode
    End Function

End Module
