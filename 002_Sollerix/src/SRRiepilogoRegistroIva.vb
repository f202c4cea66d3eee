''' <summary>
''' Subreport of StampaRegistroIva: the summary of the register by VAT code, totalled from the rows
''' F_RegistroIva wrote to TabellaStampa (Descrizione2 code, Descrizione3 taxable, Descrizione4 VAT).
''' The amounts are text there, so they are summed here rather than in SQL.
''' </summary>
Public Class SRRiepilogoRegistroIva
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private TotaleImponibile As DataDynamics.ActiveReports.TextBox
    Private TotaleImposta As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Grand totals are filled in ReportStart and read by GroupFooter1_Format, so the footer shows
    ''' the sums of the last ReportStart. They are reset to zero before each run.
    ''' </summary>
    Dim SommaImponibile As Double
    Dim SommaImposta As Double

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.45!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Height = 0.25!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelRiepilogo", "Riepilogo per aliquota", 0, 0, 3.0!, "font-size: 9pt; font-weight: bold"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelCodiceIva", "Iva", 0, 0.22!, 1.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelImponibile", "Imponibile", 1.0!, 0.22!, 1.2!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelImposta", "Imposta", 2.2!, 0.22!, 1.2!, "font-size: 8pt; font-weight: bold; text-align: right"))

        Me.Detail1.Controls.Add(CampoStampa("CodiceIva", "CodiceIva", 0, 0, 1.0!))
        Me.Detail1.Controls.Add(CampoStampa("Imponibile", "Imponibile", 1.0!, 0, 1.2!, "font-size: 8pt; text-align: right"))
        Me.Detail1.Controls.Add(CampoStampa("Imposta", "Imposta", 2.2!, 0, 1.2!, "font-size: 8pt; text-align: right"))

        Me.GroupFooter1.Controls.Add(LineaStampa("Line1", 0.02!, 3.4!))
        Me.GroupFooter1.Controls.Add(EtichettaStampa("LabelTotale", "Totale", 0, 0.04!, 1.0!))
        Me.TotaleImponibile = CampoStampa("TotaleImponibile", "", 1.0!, 0.04!, 1.2!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.TotaleImposta = CampoStampa("TotaleImposta", "", 2.2!, 0.04!, 1.2!, "font-size: 8pt; font-weight: bold; text-align: right")
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TotaleImponibile, Me.TotaleImposta})

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
    End Sub

    Private Sub SRRiepilogoRegistroIva_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim Riepilogo As New DataTable
        Riepilogo.Columns.Add("CodiceIva", GetType(String))
        Riepilogo.Columns.Add("Imponibile", GetType(String))
        Riepilogo.Columns.Add("Imposta", GetType(String))
        ' Codici keeps each code once, in first-seen order. The two dictionaries hold the running
        ' sums by code.
        Dim Codici As New List(Of String)
        Dim Imponibili As New Dictionary(Of String, Double)
        Dim Imposte As New Dictionary(Of String, Double)

        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * FROM TabellaStampa ORDER BY Indice", ConnessioneDBLSollerix)
        Do While Lettore.Read()
            Dim Codice As String = TestoCampoStampa(Lettore, "Descrizione2")
            ' Rows with no VAT code are left out of the summary.
            If Codice = "" Then Continue Do
            If Not Codici.Contains(Codice) Then
                Codici.Add(Codice)
                Imponibili(Codice) = 0
                Imposte(Codice) = 0
            End If
            Imponibili(Codice) += ConvertiInNumero(TestoCampoStampa(Lettore, "Descrizione3"))
            Imposte(Codice) += ConvertiInNumero(TestoCampoStampa(Lettore, "Descrizione4"))
        Loop
        Lettore.Close()

        ' Codes compare by their leading number through Val, so "4" comes before "10" rather than
        ' after it as text would. Codes with the same value, such as "22" and "22A", fall back to
        ' a text comparison.
        Codici.Sort(Function(a, b) If(Val(a) = Val(b), String.Compare(a, b), Val(a).CompareTo(Val(b)))) ' by rate: 4, 10, 22
        SommaImponibile = 0
        SommaImposta = 0
        For Each Codice As String In Codici
            ' The table gets formatted text, while the totals add the unrounded Double sums, so
            ' the footer does not sum rounded strings.
            Riepilogo.Rows.Add(Codice, FormatNumber(Imponibili(Codice), g_DecimaliValuta), FormatNumber(Imposte(Codice), g_DecimaliValuta))
            SommaImponibile += Imponibili(Codice)
            SommaImposta += Imposte(Codice)
        Next
        ' With a DataTable as source, the detail fields bind by the column names CodiceIva,
        ' Imponibile and Imposta.
        Me.DataSource = Riepilogo
    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        TotaleImponibile.Text = FormatNumber(SommaImponibile, g_DecimaliValuta)
        TotaleImposta.Text = FormatNumber(SommaImposta, g_DecimaliValuta)
    End Sub

End Class
