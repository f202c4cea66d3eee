''' <summary>
''' Subreport of StampaDiarioPresenze: the month's attendance rows (one per type) of the employee
''' whose code the master puts in Parameters(0) before each detail row. Only the employee's first
''' row carries the code; every row carries IndiceDipendente. Year and month come from
''' F_DiarioPresenze, as in the master's query.
''' </summary>
Public Class SRDiarioPresenze
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private Giorni(30) As DataDynamics.ActiveReports.TextBox
    Private Totale As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim Parametro As New DataDynamics.ActiveReports.Parameter
        Parametro.Key = "CodiceDipendente"
        Parametro.Type = DataDynamics.ActiveReports.Parameter.DataType.String
        Parametro.DefaultValue = ""
        Me.Parameters.AddRange(New DataDynamics.ActiveReports.Parameter() {Parametro})

        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        ' Type, then one narrow column a day (G01..G31), then the month's total.
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelTipologia", "Tipologia", 0, 0, 0.9!, "font-size: 7pt; font-weight: bold"))
        Me.Detail1.Controls.Add(CampoStampa("Tipologia", "Tipologia", 0, 0, 0.9!, "font-size: 7pt"))
        Dim g As Integer
        For g = 0 To 30
            Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelG" & Format(g + 1, "00"), CStr(g + 1), 0.9! + g * 0.2!, 0, 0.2!, "font-size: 6pt; font-weight: bold; text-align: center"))
            Giorni(g) = CampoStampa("G" & Format(g + 1, "00"), "G" & Format(g + 1, "00"), 0.9! + g * 0.2!, 0, 0.2!, "font-size: 6pt; text-align: center")
            Me.Detail1.Controls.Add(Giorni(g))
        Next
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelTotale", "Tot.", 7.1!, 0, 0.38!, "font-size: 7pt; font-weight: bold; text-align: right"))
        Me.Totale = CampoStampa("Totale", "Totale", 7.1!, 0, 0.38!, "font-size: 7pt; font-weight: bold; text-align: right")
        Me.Detail1.Controls.Add(Me.Totale)

        Me.MasterReport = False
        Me.PrintWidth = 7.48!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub SRDiarioPresenze_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        reader = LettoreStampa("Select * from TabellaDiarioPresenze where Anno = ? and Mese = ? and IndiceDipendente IN (Select IndiceDipendente from TabellaDiarioPresenze where Anno = ? and Mese = ? and CodiceDipendente = ?) ORDER BY Indice", ConnessioneDB, _
                               CInt(Val(F_DiarioPresenze.Anno.Text)), F_DiarioPresenze.Mese.Text, CInt(Val(F_DiarioPresenze.Anno.Text)), F_DiarioPresenze.Mese.Text, CStr(Me.Parameters(0).Value))
        Me.DataSource = reader
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Empty days and zeros print blank, so only the worked hours stand out.
        For Each Giorno As DataDynamics.ActiveReports.TextBox In Giorni
            If Val(Replace(Giorno.Text, ",", ".")) = 0 Then Giorno.Text = ""
        Next
    End Sub

    Private Sub SRDiarioPresenze_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
