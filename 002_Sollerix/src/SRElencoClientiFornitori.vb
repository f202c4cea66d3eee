Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
''' <summary>
''' Summary description for SRElencoClientiFornitori.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class SRElencoClientiFornitori
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Lists the documents of one customer or supplier, picked by VAT number or tax code, as an A4
    ''' report meant to be embedded in another (MasterReport is False). InitializeComponent lays out
    ''' the sections and sets a design-time OleDB source. At run time ReportStart builds the real
    ''' query from the two parameters and the F_ElencoClientiFornitori form fields, then runs it on
    ''' ConnessioneDB. The resulting data reader becomes the report's data source and is closed in
    ''' ReportEnd. Detail1_Format rewrites each row's bound text boxes into the printed amounts and
    ''' description.
    ''' </summary>
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    ''' <summary>
    ''' GroupHeader1 holds the column labels and CrossSectionBox1. PageHeader1 and PageFooter1 are
    ''' made invisible, so the captions print only through this group header.
    ''' </summary>
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Imponibile As DataDynamics.ActiveReports.TextBox
    Private WithEvents CrossSectionBox1 As DataDynamics.ActiveReports.CrossSectionBox
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Public so the hosting code can set it. It is a string with an empty default and is read in
    ''' ReportStart; a non-empty value decides the WHERE clause on its own.
    ''' </summary>
    Public WithEvents PartitaIva As DataDynamics.ActiveReports.Parameter
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents TotaleIva As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' These bound boxes, up to DataRiferimento, have CanGrow off; Detail1_Format reads their Text
    ''' to compose Descrizione.
    ''' </summary>
    Private WithEvents CodiceDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents TipoDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents NumeroDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents SerieDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents DataDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Riferimento As DataDynamics.ActiveReports.TextBox
    Private WithEvents NumeroRiferimento As DataDynamics.ActiveReports.TextBox
    Private WithEvents DataRiferimento As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Read only when PartitaIva converts to an empty string.
    ''' </summary>
    Public WithEvents CodiceFiscale As DataDynamics.ActiveReports.Parameter
    ''' <summary>
    ''' The layout and design-time data source built by InitializeComponent stay in place until
    ''' ReportStart replaces the data source.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '
        ' Required for ActiveReports Designer support
        '
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SRElencoClientiFornitori))
        Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
        Me.Descrizione = New DataDynamics.ActiveReports.TextBox
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.CrossSectionBox1 = New DataDynamics.ActiveReports.CrossSectionBox
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Imponibile = New DataDynamics.ActiveReports.TextBox
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.TotaleIva = New DataDynamics.ActiveReports.TextBox
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.TotaleDocumento = New DataDynamics.ActiveReports.TextBox
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.CodiceDocumento = New DataDynamics.ActiveReports.TextBox
        Me.TipoDocumento = New DataDynamics.ActiveReports.TextBox
        Me.NumeroDocumento = New DataDynamics.ActiveReports.TextBox
        Me.SerieDocumento = New DataDynamics.ActiveReports.TextBox
        Me.DataDocumento = New DataDynamics.ActiveReports.TextBox
        Me.Riferimento = New DataDynamics.ActiveReports.TextBox
        Me.NumeroRiferimento = New DataDynamics.ActiveReports.TextBox
        Me.DataRiferimento = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.PartitaIva = New DataDynamics.ActiveReports.Parameter
        Me.CodiceFiscale = New DataDynamics.ActiveReports.Parameter
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imponibile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerieDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroRiferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRiferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Descrizione
        '
        Me.Descrizione.CanGrow = False
        Me.Descrizione.DataField = "Descrizione"
        resources.ApplyResources(Me.Descrizione, "Descrizione")
        Me.Descrizione.Name = "Descrizione"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.LightGray
        Me.Line1.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line1.LineWeight = 1
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.2700787!
        Me.Line1.X2 = 7.284253!
        Me.Line1.Y1 = 0.01102362!
        Me.Line1.Y2 = 0.01181102!
        '
        'CrossSectionBox1
        '
        Me.CrossSectionBox1.Bottom = 0.01102362!
        resources.ApplyResources(Me.CrossSectionBox1, "CrossSectionBox1")
        Me.CrossSectionBox1.LineColor = System.Drawing.Color.LightGray
        Me.CrossSectionBox1.LineWeight = 0.5!
        Me.CrossSectionBox1.Name = "CrossSectionBox1"
        Me.CrossSectionBox1.Radius = 5
        Me.CrossSectionBox1.Right = 7.343308!
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Imponibile
        '
        Me.Imponibile.DataField = "TotaleImponibile"
        resources.ApplyResources(Me.Imponibile, "Imponibile")
        Me.Imponibile.Name = "Imponibile"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TotaleIva
        '
        Me.TotaleIva.DataField = "TotaleIva"
        resources.ApplyResources(Me.TotaleIva, "TotaleIva")
        Me.TotaleIva.Name = "TotaleIva"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.DataField = "TotaleDocumento"
        resources.ApplyResources(Me.TotaleDocumento, "TotaleDocumento")
        Me.TotaleDocumento.Name = "TotaleDocumento"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.CanGrow = False
        Me.CodiceDocumento.DataField = "CodiceDocumento"
        resources.ApplyResources(Me.CodiceDocumento, "CodiceDocumento")
        Me.CodiceDocumento.Name = "CodiceDocumento"
        '
        'TipoDocumento
        '
        Me.TipoDocumento.CanGrow = False
        Me.TipoDocumento.DataField = "TipoDocumento"
        resources.ApplyResources(Me.TipoDocumento, "TipoDocumento")
        Me.TipoDocumento.Name = "TipoDocumento"
        '
        'NumeroDocumento
        '
        Me.NumeroDocumento.CanGrow = False
        Me.NumeroDocumento.DataField = "NumeroDocumento"
        resources.ApplyResources(Me.NumeroDocumento, "NumeroDocumento")
        Me.NumeroDocumento.Name = "NumeroDocumento"
        '
        'SerieDocumento
        '
        Me.SerieDocumento.CanGrow = False
        Me.SerieDocumento.DataField = "SerieDocumento"
        resources.ApplyResources(Me.SerieDocumento, "SerieDocumento")
        Me.SerieDocumento.Name = "SerieDocumento"
        '
        'DataDocumento
        '
        Me.DataDocumento.CanGrow = False
        Me.DataDocumento.DataField = "DataDocumento"
        resources.ApplyResources(Me.DataDocumento, "DataDocumento")
        Me.DataDocumento.Name = "DataDocumento"
        '
        'Riferimento
        '
        Me.Riferimento.CanGrow = False
        Me.Riferimento.DataField = "Riferimento"
        resources.ApplyResources(Me.Riferimento, "Riferimento")
        Me.Riferimento.Name = "Riferimento"
        '
        'NumeroRiferimento
        '
        Me.NumeroRiferimento.CanGrow = False
        Me.NumeroRiferimento.DataField = "NumeroRiferimento"
        resources.ApplyResources(Me.NumeroRiferimento, "NumeroRiferimento")
        Me.NumeroRiferimento.Name = "NumeroRiferimento"
        '
        'DataRiferimento
        '
        Me.DataRiferimento.CanGrow = False
        Me.DataRiferimento.DataField = "DataRiferimento"
        resources.ApplyResources(Me.DataRiferimento, "DataRiferimento")
        Me.DataRiferimento.Name = "DataRiferimento"
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.1595143!
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Visible = False
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Descrizione, Me.Line1, Me.Imponibile, Me.TotaleIva, Me.TotaleDocumento, Me.CodiceDocumento, Me.TipoDocumento, Me.NumeroDocumento, Me.SerieDocumento, Me.DataDocumento, Me.Riferimento, Me.NumeroRiferimento, Me.DataRiferimento})
        Me.Detail1.Height = 0.2145833!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.3020833!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label3, Me.CrossSectionBox1, Me.Label4, Me.Label10, Me.Label1, Me.Label2})
        Me.GroupHeader1.Height = 0.1878972!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.1726541!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'PartitaIva
        '
        Me.PartitaIva.DefaultValue = ""
        Me.PartitaIva.Key = "PartitaIva"
        Me.PartitaIva.Prompt = Nothing
        Me.PartitaIva.PromptUser = True
        Me.PartitaIva.QueryCreated = False
        Me.PartitaIva.Tag = Nothing
        Me.PartitaIva.Type = DataDynamics.ActiveReports.Parameter.DataType.String
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.DefaultValue = ""
        Me.CodiceFiscale.Key = "CodiceFiscale"
        Me.CodiceFiscale.Prompt = Nothing
        Me.CodiceFiscale.PromptUser = True
        Me.CodiceFiscale.QueryCreated = False
        Me.CodiceFiscale.Tag = Nothing
        Me.CodiceFiscale.Type = DataDynamics.ActiveReports.Parameter.DataType.String
        '
        'SRElencoClientiFornitori
        '
        Me.MasterReport = False
        OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\B" & _
            "in\Debug\Azienda1.ftt;Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER"
        OleDBDataSource1.SQL = "Select * FROM TabellaScadenzeDocumenti"
        Me.DataSource = OleDBDataSource1
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937007!
        Me.PageSettings.Margins.Left = 0.3937007!
        Me.PageSettings.Margins.Right = 0.3937007!
        Me.PageSettings.Margins.Top = 0.3937007!
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.Parameters.AddRange(New DataDynamics.ActiveReports.Parameter() {Me.PartitaIva, Me.CodiceFiscale})
        Me.PrintWidth = 7.480315!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imponibile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerieDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroRiferimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataRiferimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Reassigned by both branches of the first If in ReportStart, so a rerun of the report never
    ''' keeps text from a previous run.
    ''' </summary>
    Dim sqlString As String

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim cm As OleDb.OleDbCommand

        ' The VAT number takes precedence; the tax code is used only when the VAT number is empty.
        ' If both are empty, the query matches rows whose CodiceFiscale equals the empty string.
        If FunzioniGenerali.ConvertiInStringa(Me.PartitaIva.Value) <> "" Then
            ' Single quotes are doubled so the value stays inside the SQL literal, e.g. a'b
            ' becomes a''b.
            sqlString = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaTipiDiDocumenti.Codice WHERE TabellaDocumenti.PartitaIva = '" & Replace(FunzioniGenerali.ConvertiInStringa(Me.PartitaIva.Value), "'", "''") & "' "
        Else
            ' The same join as the VAT branch, with the same quote doubling, filtered on the tax
            ' code column instead.
            sqlString = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaTipiDiDocumenti.Codice WHERE TabellaDocumenti.CodiceFiscale = '" & Replace(FunzioniGenerali.ConvertiInStringa(Me.CodiceFiscale.Value), "'", "''") & "' "
        End If

        ' Only the exact texts "Clienti" and "Fornitori" add a filter; any other text lists both
        ' kinds. Either way only documents that create a credit or a debit are kept.
        If F_ElencoClientiFornitori.Tipologia.Text = "Clienti" Then
            ' Customer documents are those with DocumentoDaTerzi = 0.
            sqlString = sqlString & " and TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        If F_ElencoClientiFornitori.Tipologia.Text = "Fornitori" Then
            ' Supplier documents are the third-party ones, with DocumentoDaTerzi = 1.
            sqlString = sqlString & " and TabellaParametriDocumenti.DocumentoDaTerzi = 1 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If

        ' The three branches cover both bounds, only the start, or only the end; with neither date
        ' valid no date filter is added. The dates go to datevalue exactly as typed.
        If IsDateCris(F_ElencoClientiFornitori.Dal.Text) And IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            Me.sqlString = sqlString & " and TabellaDocumenti.DataDocumento >= datevalue( '" & F_ElencoClientiFornitori.Dal.Text & "')  and TabellaDocumenti.DataDocumento <= datevalue( '" & F_ElencoClientiFornitori.Al.Text & "') "
        End If

        ' And evaluates both IsDateCris calls each time. The three tests exclude each other, so at
        ' most one date clause is appended.
        If IsDateCris(F_ElencoClientiFornitori.Dal.Text) And Not IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            Me.sqlString = sqlString & " and TabellaDocumenti.DataDocumento >= datevalue( '" & F_ElencoClientiFornitori.Dal.Text & "') "
        End If

        If Not IsDateCris(F_ElencoClientiFornitori.Dal.Text) And IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            Me.sqlString = sqlString & " and TabellaDocumenti.DataDocumento <= datevalue( '" & F_ElencoClientiFornitori.Al.Text & "') "
        End If
        ' ORDER BY must come last, after every WHERE condition has been appended.
        Me.sqlString = sqlString & " ORDER BY DataDocumento DESC"
        ' Translation runs on the finished string so it sees every clause, including the ordering.
        If g_ArchivioinCloud Then
            ' The translated text replaces the whole query, and the command below is built from
            ' this field.
            Me.sqlString = TraduciQueryPerSQL(Me.sqlString)
        End If
        ' The reader replaces the OleDB source set in InitializeComponent, so the designer query
        ' is never used at run time.
        cm = New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        ' The reader is stored in a field rather than a local so ReportEnd can close it after the
        ' rows have been consumed. ConnessioneDB is used as it stands and is not opened or closed
        ' here.
        reader = cm.ExecuteReader()
        Me.DataSource = reader
    End Sub

    Private Sub SRElencoClientiFornitori_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' The Nothing test covers a run where ReportStart ended before the reader was assigned.
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' Set in ReportStart, read and closed in ReportEnd.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    Dim i As Integer
    Private TotaleDareTMP As Double
    Private TotalePagatoTMP As Double
    Private TotaleDaPagareTMP As Double

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub
    ''' <summary>
    ''' Runs once per row, after the data fields have filled the boxes and before printing, so
    ''' changing Text here changes only what is shown.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Zero amounts print blank instead of 0. Non-zero ones get g_DecimaliPrezzo decimals, e.g.
        ' 1234.5 with 2 becomes 1,234.50 under an en-US culture.
        If ConvertiInNumero(Me.Imponibile.Text) <> 0 Then
            ' The field's own text is parsed back through ConvertiInNumero and then overwritten
            ' with the formatted value.
            Me.Imponibile.Text = FormatNumber(ConvertiInNumero(Me.Imponibile.Text), g_DecimaliPrezzo)
        Else
            Me.Imponibile.Text = ""
        End If
        If ConvertiInNumero(Me.TotaleIva.Text) <> 0 Then
            Me.TotaleIva.Text = FormatNumber(ConvertiInNumero(Me.TotaleIva.Text), g_DecimaliPrezzo)
        Else
            Me.TotaleIva.Text = ""
        End If
        If ConvertiInNumero(Me.TotaleDocumento.Text) <> 0 Then
            Me.TotaleDocumento.Text = FormatNumber(ConvertiInNumero(Me.TotaleDocumento.Text), g_DecimaliPrezzo)
        Else
            Me.TotaleDocumento.Text = ""
        End If
        ' Documents from third parties that have a reference and a valid reference date show the
        ' sender's own number and date.
        If Me.Riferimento.Text <> "" And ControllaSeDocumentoDaTerzi(Me.CodiceDocumento.Text) And IsDateCris(Me.DataRiferimento.Text) Then
            Me.Descrizione.Text = Me.Riferimento.Text & " N° " & Me.NumeroRiferimento.Text & " del " & FormatDateTime(DateValue(Me.DataRiferimento.Text), DateFormat.ShortDate)
        Else
            ' The series is appended straight after the number with no separator, e.g. 12 and A
            ' give 12A.
            Me.Descrizione.Text = Me.TipoDocumento.Text & " N° " & Me.NumeroDocumento.Text & Me.SerieDocumento.Text & " del " & FormatDateTime(DateValue(Me.DataDocumento.Text), DateFormat.ShortDate)
        End If

    End Sub
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub
End Class
