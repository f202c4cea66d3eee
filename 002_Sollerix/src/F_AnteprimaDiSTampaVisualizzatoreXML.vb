Imports System.IO
Imports System.Xml

''' <summary>
''' Compact viewer of an e-invoice XML file: the whole file as a tree, and beside it the data a
''' reader looks for (parties, document, lines, VAT summary, payment) in a table. The caller sets
''' PercorsoFile, then calls AggiornaTreeview and CaricaDatiInDatabaseTemp, and shows the form only
''' when ErroreVisualizzazione is still False.
''' </summary>
Public Class F_AnteprimaDiSTampaVisualizzatoreXML

    ''' <summary>True when the file could not be read as an e-invoice.</summary>
    Public ErroreVisualizzazione As Boolean

    ''' <summary>The summary rows (Sezione, Voce, Valore): the in-memory table the grid shows.</summary>
    Public DatiTemp As New DataTable("FatturaElettronica")

    Private Documento As XmlDocument

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_AnteprimaDiSTampaVisualizzatoreXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Visualizzazione fattura elettronica    -    " & Path.GetFileName(PercorsoFile.Text)
    End Sub

    ''' <summary>Loads PercorsoFile and shows every element of it as a tree (leaves as "name: value").</summary>
    Public Sub AggiornaTreeview()
        ErroreVisualizzazione = False
        Albero.Nodes.Clear()
        Try
            Documento = New XmlDocument()
            Documento.XmlResolver = Nothing
            Documento.Load(PercorsoFile.Text)
        Catch ex As Exception
            ErroreVisualizzazione = True
            Documento = Nothing
            MsgBox("Errore di visualizzazione!" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Albero.BeginUpdate()
        Albero.Nodes.Add(NodoAlbero(Documento.DocumentElement))
        Albero.ExpandAll()
        Albero.EndUpdate()
        If Albero.Nodes.Count > 0 Then Albero.TopNode = Albero.Nodes(0)
    End Sub

    Private Function NodoAlbero(ByVal Elemento As XmlElement) As TreeNode
        Dim Figli = Elemento.ChildNodes.OfType(Of XmlElement)().ToList()
        If Figli.Count = 0 Then Return New TreeNode(Elemento.LocalName & ": " & Elemento.InnerText)
        Dim Nodo As New TreeNode(Elemento.LocalName)
        For Each Figlio In Figli
            Nodo.Nodes.Add(NodoAlbero(Figlio))
        Next
        Return Nodo
    End Function

    ''' <summary>
    ''' Fills DatiTemp (and the grid) with the invoice's main data. A file whose root is not an
    ''' e-invoice sets ErroreVisualizzazione.
    ''' </summary>
    Public Sub CaricaDatiInDatabaseTemp()
        DatiTemp = New DataTable("FatturaElettronica")
        DatiTemp.Columns.Add("Sezione")
        DatiTemp.Columns.Add("Voce")
        DatiTemp.Columns.Add("Valore")
        If Documento Is Nothing OrElse Documento.DocumentElement.LocalName <> "FatturaElettronica" Then
            If Not ErroreVisualizzazione Then MsgBox("Attenzione, il file selezionato non è una fattura elettronica.", MsgBoxStyle.Exclamation)
            ErroreVisualizzazione = True
            Exit Sub
        End If
        Dim Radice As XmlElement = Documento.DocumentElement
        Aggiungi("Trasmissione", "Formato", Valore(Radice, "FatturaElettronicaHeader/DatiTrasmissione/FormatoTrasmissione"))
        Aggiungi("Trasmissione", "Progressivo", Valore(Radice, "FatturaElettronicaHeader/DatiTrasmissione/ProgressivoInvio"))
        Aggiungi("Trasmissione", "Codice destinatario", Valore(Radice, "FatturaElettronicaHeader/DatiTrasmissione/CodiceDestinatario"))
        For Each Parte In {"CedentePrestatore", "CessionarioCommittente"}
            Dim Titolo As String = If(Parte = "CedentePrestatore", "Cedente / prestatore", "Cessionario / committente")
            Dim Dati As String = "FatturaElettronicaHeader/" & Parte & "/DatiAnagrafici/"
            Dim Nome As String = Valore(Radice, Dati & "Anagrafica/Denominazione")
            If Nome = "" Then Nome = Trim(Valore(Radice, Dati & "Anagrafica/Nome") & " " & Valore(Radice, Dati & "Anagrafica/Cognome"))
            Aggiungi(Titolo, "Denominazione", Nome)
            Aggiungi(Titolo, "Partita IVA", Valore(Radice, Dati & "IdFiscaleIVA/IdPaese") & Valore(Radice, Dati & "IdFiscaleIVA/IdCodice"))
            Aggiungi(Titolo, "Codice fiscale", Valore(Radice, Dati & "CodiceFiscale"))
            Dim Sede As String = "FatturaElettronicaHeader/" & Parte & "/Sede/"
            Aggiungi(Titolo, "Sede", Trim(Valore(Radice, Sede & "Indirizzo") & " " & Valore(Radice, Sede & "NumeroCivico") & " - " & Valore(Radice, Sede & "CAP") & " " & Valore(Radice, Sede & "Comune") & " " & Valore(Radice, Sede & "Provincia")))
        Next
        For Each Corpo As XmlElement In Figli(Radice, "FatturaElettronicaBody")
            Dim Generali As String = "DatiGenerali/DatiGeneraliDocumento/"
            Aggiungi("Documento", "Tipo", Valore(Corpo, Generali & "TipoDocumento"))
            Aggiungi("Documento", "Numero", Valore(Corpo, Generali & "Numero"))
            Aggiungi("Documento", "Data", Valore(Corpo, Generali & "Data"))
            Aggiungi("Documento", "Divisa", Valore(Corpo, Generali & "Divisa"))
            Aggiungi("Documento", "Importo totale", Valore(Corpo, Generali & "ImportoTotaleDocumento"))
            For Each Linea As XmlElement In Figli(Corpo, "DatiBeniServizi/DettaglioLinee")
                Aggiungi("Linea " & Valore(Linea, "NumeroLinea"), Valore(Linea, "Descrizione"), Valore(Linea, "Quantita") & " x " & Valore(Linea, "PrezzoUnitario") & " = " & Valore(Linea, "PrezzoTotale") & " (IVA " & Valore(Linea, "AliquotaIVA") & "%)")
            Next
            For Each Riepilogo As XmlElement In Figli(Corpo, "DatiBeniServizi/DatiRiepilogo")
                Aggiungi("Riepilogo IVA " & Valore(Riepilogo, "AliquotaIVA") & "%", "Imponibile / Imposta", Valore(Riepilogo, "ImponibileImporto") & " / " & Valore(Riepilogo, "Imposta"))
            Next
            For Each Pagamento As XmlElement In Figli(Corpo, "DatiPagamento/DettaglioPagamento")
                Aggiungi("Pagamento", Valore(Pagamento, "ModalitaPagamento") & " " & Valore(Pagamento, "DataScadenzaPagamento"), Valore(Pagamento, "ImportoPagamento"))
            Next
        Next
        Riepilogo.DataSource = DatiTemp
    End Sub

    Private Sub Aggiungi(ByVal Sezione As String, ByVal Voce As String, ByVal ValoreTMP As String)
        If Trim(ValoreTMP) = "" Or Trim(ValoreTMP) = "-" Then Exit Sub
        DatiTemp.Rows.Add(Sezione, Voce, ValoreTMP)
    End Sub

    ''' <summary>Elements reached from Elemento along a path of local names ("A/B/C"), whatever their namespace.</summary>
    Public Shared Function Figli(ByVal Elemento As XmlElement, ByVal Percorso As String) As List(Of XmlElement)
        Dim Correnti As New List(Of XmlElement) From {Elemento}
        For Each Nome In Percorso.Split("/"c)
            Dim Prossimi As New List(Of XmlElement)
            For Each E As XmlElement In Correnti
                Prossimi.AddRange(E.ChildNodes.OfType(Of XmlElement)().Where(Function(x) x.LocalName = Nome))
            Next
            Correnti = Prossimi
        Next
        Return Correnti
    End Function

    ''' <summary>Text of the first element at Percorso below Elemento, "" when there is none.</summary>
    Public Shared Function Valore(ByVal Elemento As XmlElement, ByVal Percorso As String) As String
        Dim Trovati = Figli(Elemento, Percorso)
        If Trovati.Count = 0 Then Return ""
        Return Trim(Trovati(0).InnerText)
    End Function

End Class
