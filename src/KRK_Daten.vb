''' <summary>
''' Typed data set of the parameter database Krankenhaus.mdb. It holds the one table Daten_krhs
''' with the eleven Integer columns that OleDbSelectCommand1 selects; OleDbDataAdapter1 fills it
''' through its table mapping "Table" to "Daten_krhs".
''' </summary>
Public Class KRK_Daten
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Dim Tabelle As DataTable = Tables.Add("Daten_krhs")
        For Each Spalte As String In New String() {"Anzahl_Betten", "Beobachtung_OP", "Beobachtungszeit", "Dauer_E_Untersuchung", "Dauer_N_Untersuchung", "Dauer_OP", "Patienten_pro_Tag", "Verhältnis_E_Untersuchung", "Verhältnis_n_BO_GE", "Verhältnis_n_BO_OP", "Verhältnis_Postop"}
            Tabelle.Columns.Add(Spalte, GetType(Integer))
        Next
    End Sub

    ''' <summary>
    ''' The parameter table. Generate_LST reads its first row.
    ''' </summary>
    Public ReadOnly Property Daten_krhs() As DataTable
        Get
            Return Tables("Daten_krhs")
        End Get
    End Property

End Class
