Imports System.IO
Imports System.Xml

''' <summary>
''' Imports lines into the document open in F_Documenti from an XML file: the DettaglioLinee of an
''' e-invoice, or a spreadsheet saved as XML (Excel 2003 "XML Spreadsheet": first row headers,
''' then Codice, Descrizione, UM, Qta, Prezzo, CodiceIva in that order). The lines are read into the
''' preview grid and appended to F_Documenti.Righe by Importa.
''' </summary>
Public Class F_ImportaDaXML

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the form icon only when the global icon flag is on, then builds the six preview columns
    ''' that both file formats fill by position.
    ''' </summary>
    Private Sub F_ImportaDaXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        PreparaGriglia()
    End Sub

    Private Sub PreparaGriglia()
        Griglia.Columns.Clear()
        ' The column order is a contract: CaricaFile adds rows positionally, and Importa_Click
        ' reads Cells(3), Cells(4) and Cells(5) as quantity, price and VAT code.
        For Each Colonna In {"Codice", "Descrizione", "UM", "Qta", "Prezzo", "CodiceIva"}
            Griglia.Columns.Add(Colonna, Colonna)
        Next
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub SelezionaFile_Click(sender As Object, e As EventArgs) Handles SelezionaFile.Click
        Dim Scelta As New OpenFileDialog
        Scelta.Filter = "File XML (*.xml)|*.xml"
        Scelta.Title = "Seleziona il file da importare ..."
        If Scelta.ShowDialog() <> DialogResult.OK Then Exit Sub
        CaricaFile(Scelta.FileName)
    End Sub

    ''' <summary>Reads the lines of the file into the preview grid; returns how many were read.</summary>
    Public Function CaricaFile(ByVal NomeFile As String) As Integer
        PercorsoFile.Text = NomeFile
        ' CaricaFile is Public and can run before Load has built the grid, so the columns are
        ' created here when there are none; without them Rows.Add would have no columns to fill.
        If Griglia.ColumnCount = 0 Then PreparaGriglia()
        Griglia.Rows.Clear()
        Dim Documento As New XmlDocument()
        ' With no resolver, Load fetches no external DTDs or entities that the file refers to.
        Documento.XmlResolver = Nothing
        Try
            Documento.Load(NomeFile)
        Catch ex As Exception
            ' On any load error the grid is already empty, and the caller gets 0 rows.
            MsgBox("File non leggibile:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
        Dim Radice As XmlElement = Documento.DocumentElement
        ' Only the root's local name picks the format; any other root is read as spreadsheet XML
        ' through its Row elements.
        If Radice.LocalName = "FatturaElettronica" Then
            For Each Linea As XmlElement In F_AnteprimaDiSTampaVisualizzatoreXML.Figli(Radice, "FatturaElettronicaBody/DatiBeniServizi/DettaglioLinee")
                Dim Quantita As String = F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "Quantita")
                ' A line with no Quantita counts as one unit. For example, a line carrying only
                ' PrezzoUnitario 10.00 previews as quantity 1 and price 10.
                If Quantita = "" Then Quantita = "1"
                Griglia.Rows.Add(F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "CodiceArticolo/CodiceValore"), F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "Descrizione"), F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "UnitaMisura"), NumeroDaXML(Quantita), NumeroDaXML(F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "PrezzoUnitario")), F_ImportazioneDocumentiXML.CodiceIvaDaAliquota(F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "AliquotaIVA"), F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Linea, "Natura")))
            Next
        Else
            Dim Prima As Boolean = True
            ' GetElementsByTagName returns every Row of every worksheet in document order. The
            ' Prima flag skips only the first Row in the whole document, so later worksheets'
            ' first rows are read as data.
            For Each Riga As XmlElement In Documento.GetElementsByTagName("Row", "urn:schemas-microsoft-com:office:spreadsheet")
                If Prima Then
                    Prima = False
                    Continue For
                End If
                Dim Valori As New List(Of String)
                ' Values are taken in the order the Cell elements appear, so a value's column
                ' comes from its position among the cells.
                For Each Cella As XmlElement In Riga.ChildNodes.OfType(Of XmlElement)().Where(Function(x) x.LocalName = "Cell")
                    Valori.Add(Trim(Cella.InnerText))
                Next
                ' Padding to six lets Valori(5) be read on short rows; cells after the sixth are
                ' ignored.
                While Valori.Count < 6
                    Valori.Add("")
                End While
                ' Rows with an empty second cell (the description) are dropped, which also skips
                ' blank trailing rows.
                If Valori(1) <> "" Then Griglia.Rows.Add(Valori(0), Valori(1), Valori(2), Valori(3), Valori(4), Valori(5))
            Next
        End If
        If Griglia.RowCount = 0 Then MsgBox("Nessuna riga trovata nel file.", MsgBoxStyle.Exclamation)
        Return Griglia.RowCount
    End Function

    ''' <summary>"12.50" (XML) as "12,50", the way the document grid holds numbers.</summary>
    Private Shared Function NumeroDaXML(ByVal Testo As String) As String
        Dim Valore As Double
        ' The text is parsed with the invariant culture, then CStr writes it in the current
        ' culture: "12.50" becomes 12.5, which is "12,5" under Italian settings. Text that does
        ' not parse, such as "12,50", is returned unchanged.
        If Double.TryParse(Testo, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Valore) Then Return CStr(Valore)
        Return Testo
    End Function

    ''' <summary>Appends the preview lines to the open document and recomputes its totals.</summary>
    Private Sub Importa_Click(sender As Object, e As EventArgs) Handles Importa.Click
        If Griglia.RowCount = 0 Then
            MsgBox("Nessuna riga da importare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Righe As DataGridView = F_Documenti.Righe
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' Rows.Add() returns the index of the new row, which addresses every cell set below.
            Dim Nuova As Integer = Righe.Rows.Add()
            Dim Qta As Double = ConvertiInNumero(Riga.Cells(3).Value & "")
            Dim Prezzo As Double = ConvertiInNumero(Riga.Cells(4).Value & "")
            Righe.Rows(Nuova).Cells(0).Value = Riga.Cells(0).Value & ""
            Righe.Rows(Nuova).Cells(1).Value = Riga.Cells(1).Value & ""
            Righe.Rows(Nuova).Cells(2).Value = Riga.Cells(2).Value & ""
            Righe.Rows(Nuova).Cells(3).Value = FormatNumber(Qta, 2)
            Righe.Rows(Nuova).Cells(4).Value = FormatNumber(Prezzo, 2)
            Righe.Rows(Nuova).Cells(9).Value = Riga.Cells(5).Value & ""
            ' The line total is Qta × Prezzo, formatted with g_DecimaliValuta decimals. For
            ' example, 3 × 12.5 gives 37.5, shown as "37,50" with two decimals.
            Righe.Rows(Nuova).Cells(F_Documenti.NumColPrezzoTotale).Value = FormatNumber(Qta * Prezzo, g_DecimaliValuta)
            F_Documenti.TotaleRiga(Nuova) ' net, VAT and gross of the line, as for a line typed in
        Next
        ' Document totals are recomputed once, after all the lines have been appended, rather than
        ' after each line.
        F_Documenti.CalcolaTotali()
        F_Documenti.AggiornaGrigliaTotali()
        MsgBox("Righe importate: " & Griglia.RowCount, MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
