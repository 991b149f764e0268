' Runs five checks of Form1, each on a fresh window with one button clicked, and reports them
' through Prüfe, which counts a test as failed on any exception, including those Erwarte throws
' for an unmet condition. The checks share the model, database and results files in the startup
' folder. GeänderteZeile restores the database bytes afterwards, so the tests after it see the
' original row again.
Imports Krankenhaus_Generator
Imports Mono.Data.Sqlite

''' <summary>
''' Tests of the three jobs through Form1 as its Sub Main builds it, run by "./run test" from this
''' program's folder, which holds a copy of Krankenhaus.mdb, with the stand-ins on PATH and no
''' standard input. Prints "N passed, N failed"; the exit code is the number failed.
''' </summary>
Module Tests

    ''' <summary>
    ''' The files the form writes or reads, beside the executable.
    ''' </summary>
    Private ReadOnly Modell As String = Path.Combine(Application.StartupPath, "Krankenhaus.wcl")
    Private ReadOnly Datenbank As String = Path.Combine(Application.StartupPath, "Krankenhaus.mdb")
    Private ReadOnly Ergebnisse As String = Path.Combine(Application.StartupPath, "Ergebnisse.dat")
    Private Bestanden, Fehlgeschlagen As Integer

    <STAThread()> _
    Function Main() As Integer
        ' The checks run in this order on the shared files; each sets up the files it reads.
        Prüfe("Starten Simulation writes the model from the database row", AddressOf StartenSimulation)
        Prüfe("Parameter ändern returns after the database program, database unchanged", AddressOf ParameterÄndern)
        Prüfe("Auswertung shows minimum, mean and maximum in days", AddressOf Auswertung)
        Prüfe("a changed row changes the next model of the same window, with a decimal point", AddressOf GeänderteZeile)
        Prüfe("an empty results file leaves the mean NaN", AddressOf LeereErgebnisse)
        Console.WriteLine(Bestanden & " passed, " & Fehlgeschlagen & " failed")
        Return Fehlgeschlagen
    End Function

    Private Sub Prüfe(ByVal Name As String, ByVal Test As Action)
        Try
            Test()
            Bestanden += 1
            Console.WriteLine("ok   " & Name)
        Catch Fehler As Exception
            Fehlgeschlagen += 1
            ' The full exception text, stack trace included, goes into the report line.
            Console.WriteLine("FAIL " & Name & ": " & Fehler.ToString())
        End Try
    End Sub

    Private Sub Erwarte(ByVal Bedingung As Boolean, ByVal Meldung As String)
        If Not Bedingung Then Throw New Exception(Meldung)
    End Sub

    ''' <summary>Opens Form1 as Sub Main does and clicks the given button in it.</summary>
    Private Function Geöffnet(ByVal Klick As Func(Of Form1, Button)) As Form1
        Dim Fenster As New Form1
        ' The form is shown first because PerformClick raises Click only on a control that can be
        ' selected, and the buttons of a hidden form cannot be.
        Fenster.Show()
        Klick(Fenster).PerformClick()
        Return Fenster
    End Function

    Private Sub StartenSimulation()
        ' Deleting the old model first means that reading it below proves this click wrote it.
        File.Delete(Modell)
        Geöffnet(Function(Fenster) Fenster.Button1).Close()
        Dim Text As String = File.ReadAllText(Modell)
        For Each Zeile As String In New String() {"CYCLE TIME: 20;", "vwzeit = 4320", "IF Anzahl_Patienten < 50", "CYCLE TIME: TNORMAL (60,60,30,240,1);", "vwzeit = 2880", "ELSEIF a < 70", "IF IUNIFORM (0,100,1) < 30"}
            Erwarte(Text.Contains(Zeile), "the model lacks " & Zeile)
        Next
        Erwarte(Text.EndsWith("QUIT" & vbCrLf), "the model does not end with QUIT")
    End Sub

    Private Sub ParameterÄndern()
        Dim Vorher As Byte() = File.ReadAllBytes(Datenbank)
        Geöffnet(Function(Fenster) Fenster.Button2).Close()
        Erwarte(File.ReadAllBytes(Datenbank).SequenceEqual(Vorher), "the database changed")
    End Sub

    Private Sub Auswertung()
        ' Minutes, expected as days: 1440, 4320 and 8640 give 1, 3 and 6, so the mean is 10/3.
        File.WriteAllLines(Ergebnisse, New String() {"1440", "4320", "8640"})
        Using Fenster As Form1 = Geöffnet(Function(F) F.Button3)
            ' CStr formats in the current culture, so the expected text matches how the form
            ' formats it.
            Erwarte(Fenster.TextBox1.Text = CStr(1.0), "Minimalwert " & Fenster.TextBox1.Text)
            Erwarte(Math.Abs(CDbl(Fenster.TextBox2.Text) - 10 / 3) < 0.000000001, "Mittelwert " & Fenster.TextBox2.Text)
            Erwarte(Fenster.TextBox3.Text = CStr(6.0), "Maximalwert " & Fenster.TextBox3.Text)
        End Using
    End Sub

    Private Sub GeänderteZeile()
        Dim Original As Byte() = File.ReadAllBytes(Datenbank)
        Dim Kultur As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' Under de-DE a culture-bound conversion would write 60,5, which the check below
            ' rejects.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            ' The window is opened before the row changes, so the second click proves the row is
            ' read again on each click.
            Using Fenster As Form1 = Geöffnet(Function(F) F.Button1)
                Using Verbindung As New SqliteConnection("Data Source=" & Datenbank)
                    Verbindung.Open()
                    Using Befehl As New SqliteCommand("UPDATE Daten_krhs SET Anzahl_Betten = @Betten, Dauer_OP = @OP", Verbindung)
                        Befehl.Parameters.AddWithValue("@Betten", 40)
                        Befehl.Parameters.AddWithValue("@OP", 121)
                        Befehl.ExecuteNonQuery()
                    End Using
                End Using
                Fenster.Button1.PerformClick()
                Erwarte(File.ReadAllText(Modell).Contains("IF Anzahl_Patienten < 40"), "the second model kept the old row")
                ' With Dauer_OP 121, the first and fourth TNORMAL arguments become 60.5 and 242,
                ' where the first test expects 60 and 240.
                Erwarte(File.ReadAllText(Modell).Contains("CYCLE TIME: TNORMAL (60.5,60,30,242,1);"), "a decimal comma in TNORMAL")
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = Kultur
            ' The original bytes are restored even when a check fails.
            File.WriteAllBytes(Datenbank, Original)
        End Try
    End Sub

    Private Sub LeereErgebnisse()
        ' With no values, the mean divides zero by zero and is NaN.
        File.WriteAllText(Ergebnisse, "")
        Using Fenster As Form1 = Geöffnet(Function(F) F.Button3)
            Erwarte(Fenster.TextBox2.Text = CStr(Double.NaN), "Mittelwert " & Fenster.TextBox2.Text)
        End Using
    End Sub

End Module
