Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents KrK_Daten1 As Krankenhaus_Generator.KRK_Daten
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.KrK_Daten1 = New Krankenhaus_Generator.KRK_Daten
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.KrK_Daten1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=Krank" & _
            "enhaus.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System " & _
            "database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet " & _
            "OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial " & _
            "Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password=" & _
            """"";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet" & _
            " OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repa" & _
            "ir=False;Jet OLEDB:SFP=False"
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Daten_krhs", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Anzahl_Betten", "Anzahl_Betten"), New System.Data.Common.DataColumnMapping("Beobachtung_OP", "Beobachtung_OP"), New System.Data.Common.DataColumnMapping("Beobachtungszeit", "Beobachtungszeit"), New System.Data.Common.DataColumnMapping("Dauer_E_Untersuchung", "Dauer_E_Untersuchung"), New System.Data.Common.DataColumnMapping("Dauer_N_Untersuchung", "Dauer_N_Untersuchung"), New System.Data.Common.DataColumnMapping("Dauer_OP", "Dauer_OP"), New System.Data.Common.DataColumnMapping("Patienten_pro_Tag", "Patienten_pro_Tag"), New System.Data.Common.DataColumnMapping("Verhältnis_E_Untersuchung", "Verhältnis_E_Untersuchung"), New System.Data.Common.DataColumnMapping("Verhältnis_n_BO_GE", "Verhältnis_n_BO_GE"), New System.Data.Common.DataColumnMapping("Verhältnis_n_BO_OP", "Verhältnis_n_BO_OP"), New System.Data.Common.DataColumnMapping("Verhältnis_Postop", "Verhältnis_Postop")})})
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO Daten_krhs(Anzahl_Betten, Beobachtung_OP, Beobachtungszeit, Dauer_E_U" & _
            "ntersuchung, Dauer_N_Untersuchung, Dauer_OP, Patienten_pro_Tag, [Verhältnis_E_Un" & _
            "tersuchung], [Verhältnis_n_BO_GE], [Verhältnis_n_BO_OP], [Verhältnis_Postop]) VA" & _
            "LUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Anzahl_Betten", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Anzahl_Betten", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Beobachtung_OP", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Beobachtung_OP", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Beobachtungszeit", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Beobachtungszeit", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dauer_E_Untersuchung", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Dauer_E_Untersuchung", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dauer_N_Untersuchung", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Dauer_N_Untersuchung", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Dauer_OP", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Dauer_OP", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Patienten_pro_Tag", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Patienten_pro_Tag", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Verhältnis_E_Untersuchung", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Verhältnis_E_Untersuchung", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Verhältnis_n_BO_GE", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Verhältnis_n_BO_GE", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Verhältnis_n_BO_OP", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Verhältnis_n_BO_OP", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("Verhältnis_Postop", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "Verhältnis_Postop", System.Data.DataRowVersion.Current, Nothing))
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT Anzahl_Betten, Beobachtung_OP, Beobachtungszeit, Dauer_E_Untersuchung, Dau" & _
            "er_N_Untersuchung, Dauer_OP, Patienten_pro_Tag, [Verhältnis_E_Untersuchung], [Ve" & _
            "rhältnis_n_BO_GE], [Verhältnis_n_BO_OP], [Verhältnis_Postop] FROM Daten_krhs"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'KrK_Daten1
        '
        Me.KrK_Daten1.DataSetName = "KRK_Daten"
        Me.KrK_Daten1.Locale = New System.Globalization.CultureInfo("de-DE")
        Me.KrK_Daten1.Namespace = "http://www.tempuri.org/KRK_Daten.xsd"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(64, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 48)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Starten Simulation"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(64, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(176, 48)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Parameter ändern"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(360, 88)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(176, 48)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Auswertung"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(456, 240)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(56, 20)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Tag = ""
        Me.TextBox1.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(184, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Krankenhaus Modellgenerator"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(456, 216)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(56, 20)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Tag = ""
        Me.TextBox2.Text = ""
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(456, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(56, 20)
        Me.TextBox3.TabIndex = 6
        Me.TextBox3.Tag = ""
        Me.TextBox3.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(384, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Minimalwert"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(384, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Mittelwert"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(384, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Maximalwert"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(384, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 32)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Durschnittliche Verweildauer [Tage]"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(608, 273)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.TextBox3, Me.TextBox2, Me.Label1, Me.TextBox1, Me.Button3, Me.Button2, Me.Button1})
        Me.Name = "Form1"
        Me.Text = "Demoversion"
        CType(Me.KrK_Daten1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
