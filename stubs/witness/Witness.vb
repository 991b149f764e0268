' Stand-in for the simulator witness.exe, a whole host program that is not rebuilt here. It reads
' the model file named by its last argument and says what it received; it simulates nothing and
' writes no Ergebnisse.dat.
Module Witness

    Sub Main(ByVal Argumente As String())
        ' The model arrives as "<folder>\Krankenhaus.wcl".
        Dim Modell As String = Argumente(Argumente.Length - 1).Replace("\", "/")
        Dim Zeilen As String() = IO.File.ReadAllLines(Modell)
        Console.WriteLine("witness stand-in: received model " & Modell)
        Console.WriteLine(IO.Path.GetFileName(Modell) & ": " & Zeilen.Length & " lines, closing batch command: " & Array.FindLast(Zeilen, Function(Zeile) Zeile.StartsWith("BATCH ")).Trim())
    End Sub

End Module
