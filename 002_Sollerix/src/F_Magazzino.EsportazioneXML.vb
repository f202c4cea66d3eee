' Exports the articles that match the warehouse form's filters to an XML file, with one element
' per article and its bitmap images saved in a folder beside it. The click handler stops at once
' for the cloud archive and otherwise asks for a target path. It then builds an Access SQL query
' from the same filter controls the form shows and reads it with an OleDbDataReader. For each row
' it writes descriptive fields, up to six price-list blocks, the stock level and an image
' reference, and it advances the menu progress bar as it goes. Any runtime error jumps to one
' handler, which reports Err and closes whichever of the reader and writer were opened.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text
Imports System.IO

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form


#Region "Export altri formati"

    '**************************************************************************************
    'Esportazione nel formato XML
    '**************************************************************************************

    Private Sub InXMLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InXMLToolStripMenuItem.Click

        ' Every failure from here on, whether file, SQL or XML, goes to the errore label rather
        ' than raising to the caller, so the handler must cope with objects that were never
        ' created.
        On Error GoTo errore

        ' Holds the price column picked from ComboPrezzo; only the price filters further down use
        ' it.
        Dim CampoAssociatoInQuery As String = ""
        Dim CartellaXML As String
        Dim CartellaImmagini As String
        Dim Percorso As String
        Dim NomeDelFile As String
        Dim QueryComuneXLSRMS As String

        ' A single command object runs the one query. It has no connection until just before
        ' execution.
        Dim ComandoSql As New OleDbCommand

        ' The check runs before the dialog, so nothing is created on disk when the archive is in
        ' the cloud.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            MsgBox("Attenzione, esportazione non compatibile con il database ""inCloud""", vbExclamation)
            Exit Sub
        End If

        ' CreatePrompt asks the user before a file name that does not yet exist is accepted.
        Dim F As New SaveFileDialog
        F.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        F.CreatePrompt = True
        F.FileName = "ElencoArticoli"
        F.Filter = " File XML (*.xml)|*.xml"
        ' Cancelling the dialog leaves the method before any folder or file is touched.
        If F.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Percorso = F.FileName
        Else
            Exit Sub
        End If

        ' The bar is sized from the rows in the grid, not from the query result. Each article read
        ' later adds one, so the query must return no more rows than the grid holds, or Value
        ' would pass Maximum.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        ' The chosen file is not written where it was picked. A folder named after it is made next
        ' to it. For example, Desktop\ElencoArticoli.xml becomes
        ' Desktop\ElencoArticoli\ElencoArticoli.xml, and the images go to
        ' Desktop\ElencoArticoli\Immagini\.
        CartellaXML = Path.GetDirectoryName(Percorso) & "\" & Path.GetFileNameWithoutExtension(Percorso) & "\"
        CartellaImmagini = Path.GetDirectoryName(Percorso) & "\" & Path.GetFileNameWithoutExtension(Percorso) & "\Immagini\"
        NomeDelFile = CartellaXML & Path.GetFileName(Percorso)
        ' CreateDirectory does nothing when the folder already exists, so a second export to the
        ' same name reuses both folders.
        Directory.CreateDirectory(CartellaXML)
        Directory.CreateDirectory(CartellaImmagini)

        ' The writer creates or overwrites the file. Encoding.UTF8 puts a byte order mark at its
        ' start.
        Dim writerXML As New System.Xml.XmlTextWriter(NomeDelFile, System.Text.Encoding.UTF8)

        ' Indented output places each element on its own line. The root element opened here stays
        ' open until after the reader is closed.
        writerXML.Formatting = System.Xml.Formatting.Indented
        writerXML.WriteStartDocument()
        writerXML.WriteStartElement("ElencoArticoliDiMagazzino")

        ' The date is converted to text with the current culture's short date format. The header
        ' NroArticoli below is the grid count, which need not match the number of article elements
        ' written.
        writerXML.WriteElementString("Data", DateValue(Now.Date))
        writerXML.WriteElementString("Magazzino", Magazzino.Text)
        writerXML.WriteElementString("NroArticoli", Griglia.RowCount)

        ' Each caption selects the database column used by the price filters. The plain and "i.i."
        ' captions map to the price without VAT and the price with VAT included.
        If ComboPrezzo.Text = "Acquisto" Then CampoAssociatoInQuery = "PrezzoAcquisto"
        If ComboPrezzo.Text = "Vendita 1" Then CampoAssociatoInQuery = "PrezzoVendita1"
        If ComboPrezzo.Text = "Vendita 2" Then CampoAssociatoInQuery = "PrezzoVendita2"
        If ComboPrezzo.Text = "Vendita 3" Then CampoAssociatoInQuery = "PrezzoVendita3"
        If ComboPrezzo.Text = "Vendita 4" Then CampoAssociatoInQuery = "PrezzoVendita4"
        If ComboPrezzo.Text = "Vendita 5" Then CampoAssociatoInQuery = "PrezzoVendita5"

        If ComboPrezzo.Text = "Acquisto i.i." Then CampoAssociatoInQuery = "PrezzoAcquistoIvaInclusa"
        If ComboPrezzo.Text = "Vendita 1 i.i." Then CampoAssociatoInQuery = "PrezzoVendita1IvaInclusa"
        If ComboPrezzo.Text = "Vendita 2 i.i." Then CampoAssociatoInQuery = "PrezzoVendita2IvaInclusa"
        If ComboPrezzo.Text = "Vendita 3 i.i." Then CampoAssociatoInQuery = "PrezzoVendita3IvaInclusa"
        If ComboPrezzo.Text = "Vendita 4 i.i." Then CampoAssociatoInQuery = "PrezzoVendita4IvaInclusa"
        If ComboPrezzo.Text = "Vendita 5 i.i." Then CampoAssociatoInQuery = "PrezzoVendita5IvaInclusa"

        ' Each article appears once per joined warehouse row, barcode and image, so the joins can
        ' multiply rows. Grouping by Indice brings it back to one row per article, and every other
        ' column must therefore be wrapped in First() or SUM(). SommaDiQtaMagazzino and QtaMagazzino
        ' both take the first joined warehouse row, since barcode and image rows repeat it.
        QueryComuneXLSRMS = "Select First(TabellaArticoli.Indice) as Indice, " & _
        "first(TabellaArticoli.Codice) as Codice, " & _
        "first(TabellaArticoli.Descrizione) as Descrizione, " & _
        "first(TabellaArticoli.Descrizione255) as Descrizione255, " & _
        "FIRST(TabellaArticoli.[Note]) as PrimoDiNote , " & _
        "first(TabellaArticoli.UM) as UM, " & _
        "first(TabellaArticoli.PrezzoAcquisto) as PrezzoAcquisto, " & _
        "first(TabellaArticoli.PrezzoAcquistoIvaInclusa) as PrezzoAcquistoIvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita1) as PrezzoVendita1, " & _
        "first(TabellaArticoli.PrezzoVendita1IvaInclusa) as PrezzoVendita1IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita2) as PrezzoVendita2, " & _
        "first(TabellaArticoli.PrezzoVendita2IvaInclusa) as PrezzoVendita2IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita3) as PrezzoVendita3, " & _
        "first(TabellaArticoli.PrezzoVendita3IvaInclusa) as PrezzoVendita3IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita4) as PrezzoVendita4, " & _
        "first(TabellaArticoli.PrezzoVendita4IvaInclusa) as PrezzoVendita4IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita5) as PrezzoVendita5, " & _
        "first(TabellaArticoli.PrezzoVendita5IvaInclusa) as PrezzoVendita5IvaInclusa, " & _
        "first(TabellaArticoli.ScontoAcquistoTEXT) as ScontoAcquistoTEXT, " & _
        "first(TabellaArticoli.ScontoVendita1TEXT) as ScontoVendita1TEXT, " & _
        "first(TabellaArticoli.ScontoVendita2TEXT) as ScontoVendita2TEXT, " & _
        "first(TabellaArticoli.ScontoVendita3TEXT) as ScontoVendita3TEXT, " & _
        "first(TabellaArticoli.ScontoVendita4TEXT) as ScontoVendita4TEXT, " & _
        "first(TabellaArticoli.ScontoVendita5TEXT) as ScontoVendita5TEXT, " & _
        "first(TabellaArticoli.Sconto1Acquisto) as Sconto1Acquisto, " & _
        "first(TabellaArticoli.Sconto2Acquisto) as Sconto2Acquisto, " & _
        "first(TabellaArticoli.Sconto1Vendita1) as Sconto1Vendita1, " & _
        "first(TabellaArticoli.Sconto2Vendita1) as Sconto2Vendita1, " & _
        "first(TabellaArticoli.Sconto1Vendita2) as Sconto1Vendita2, " & _
        "first(TabellaArticoli.Sconto2Vendita2) as Sconto2Vendita2, " & _
        "first(TabellaArticoli.Sconto1Vendita3) as Sconto1Vendita3, " & _
        "first(TabellaArticoli.Sconto2Vendita3) as Sconto2Vendita3, " & _
        "first(TabellaArticoli.Sconto1Vendita4) as Sconto1Vendita4, " & _
        "first(TabellaArticoli.Sconto2Vendita4) as Sconto2Vendita4, " & _
        "first(TabellaArticoli.Sconto1Vendita5) as Sconto1Vendita5, " & _
        "first(TabellaArticoli.Sconto2Vendita5) as Sconto2Vendita5, " & _
        "first(TabellaArticoli.ScortaMinima) as ScortaMinima, " & _
        "first(TabellaArticoli.QuantitaRiordino) as QuantitaRiordino, " & _
        "first(TabellaArticoli.Campo1) as Campo1, " & _
        "first(TabellaArticoli.Campo2) as Campo2, " & _
        "first(TabellaArticoli.Campo3) as Campo3, " & _
        "first(TabellaArticoli.Campo4) as Campo4, " & _
        "first(TabellaArticoli.Campo5) as Campo5, " & _
        "first(TabellaArticoli.CodiceIva) as CodiceIva, " & _
        "first(TabellaArticoli.ValoreIva) as ValoreIva, " & _
        "first(TabellaMagazziniAssociataArticoli.Qta) as QtaMagazzino, " & _
        "first(TabellaArticoli.Qta) as QtaTotale, " & _
        "first(TabellaMagazziniAssociataArticoli.Qta) as SommaDiQtaMagazzino, " & _
        "first(TabellaArticoli.OrdinatiPerCliente) as PrimoDiOrdinatiPerCliente, " & _
        "first(TabellaArticoli.OrdinatiAFornitore) as PrimoDiOrdinatiAFornitore, " & _
        "first(TabellaArticoli.ArticoloAttivo) as PrimoDiArticoloAttivo, " & _
        "first(TabellaArticoli.EscludiDaStampaListino) as PrimoDiEscludiDaStampaListino, " & _
        "first(TabellaImmagini.Immagine) as ImmagineArticolo " & _
        "From ((TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON " & _
        "TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice) " & _
        "LEFT JOIN TabellaCodiciABarre ON TabellaCodiciABarre.CodiceArticoloAssociato = TabellaArticoli.Codice) " & _
        "LEFT JOIN TabellaImmagini ON TabellaImmagini.IndiceAssociato = TabellaArticoli.Indice " & _
        " WHERE TabellaArticoli.Indice > 0 "


        ' A condition on the left-joined warehouse table inside WHERE drops articles that have no
        ' association row. Choosing one warehouse therefore limits the export to articles linked
        ' to it with Attivo = 1.
        If CodiceMagazzino.Text <> "Tutti" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and TabellaMagazziniAssociataArticoli.Attivo = 1"
        ' These checkboxes are tested on their own and their conditions are joined with AND. If
        ' both SoloAttivi and SoloNonAttivi were checked, no article could match.
        If SoloAttivi.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and ArticoloAttivo = 1 "
        If SoloNonAttivi.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and ArticoloAttivo = 0 "
        If SoloArticoli.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and Tipologia = 'Articolo' "
        If SoloArticoliComposti.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (Tipologia = 'ArticoloCompostoProduzione' or Tipologia = 'ArticoloCompostoKIT') "

        'Codice
        If CercaIniziali.Checked = True Then
            ' A prefix match compares the first N characters with the typed text. For example,
            ' typing "AB" adds left(Codice, 2) = 'AB', which keeps AB01 and ABX but not XAB.
            If Codice.Text <> "" Then
                QueryComuneXLSRMS = QueryComuneXLSRMS & " and left(Codice, " & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "' "
            End If

            If Descrizione.Text <> "" Then
                QueryComuneXLSRMS = QueryComuneXLSRMS & " and left(Descrizione255, " & Len(Descrizione.Text) & ") = '" & ConvertiInStringa(Descrizione.Text) & "' "
            End If

            ' Filtering on the joined barcode table happens before grouping. Only joined rows with
            ' a matching barcode survive, and the First() values are then taken from those rows.
            If Trim(CodiceAggiuntivo.Text) <> "" Then
                QueryComuneXLSRMS = QueryComuneXLSRMS & " and left(TabellaCodiciABarre.CodiceABarre, " & Len(CodiceAggiuntivo.Text) & ") = '" & ConvertiInStringa(CodiceAggiuntivo.Text) & "' "
            End If

        End If

        ' A contains-match uses % wildcards on both sides, the OLE DB syntax for LIKE against an
        ' Access database.
        If CercaInQualunqueParte.Checked = True Then
            If Codice.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and Codice like '%" & ConvertiInStringa(Codice.Text) & "%' "
            If Descrizione.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and Descrizione255 like '%" & ConvertiInStringa(Descrizione.Text) & "%' "
            If Trim(CodiceAggiuntivo.Text) <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and TabellaCodiciABarre.CodiceABarre like '%" & ConvertiInStringa(CodiceAggiuntivo.Text) & "%' "
        End If

        ' The exact match compares the whole column. If more than one search mode is checked,
        ' their conditions all apply together.
        If CercaEsatta.Checked = True Then
            If Codice.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and Codice = '" & ConvertiInStringa(Codice.Text) & "' "
            If Descrizione.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and Descrizione255 = '" & ConvertiInStringa(Descrizione.Text) & "' "
            If Trim(CodiceAggiuntivo.Text) <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and TabellaCodiciABarre.CodiceABarre = '" & ConvertiInStringa(CodiceAggiuntivo.Text) & "' "
        End If

        'Campi
        If Campo1.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and campo1 = '" & ConvertiInStringa(Campo1.Text) & "'"
        ' Each filled custom field, Campo1 included, must match its column exactly. Empty boxes
        ' add no condition.
        If Campo2.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and campo2 = '" & ConvertiInStringa(Campo2.Text) & "'"
        If Campo3.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and campo3 = '" & ConvertiInStringa(Campo3.Text) & "'"
        If Campo4.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and campo4 = '" & ConvertiInStringa(Campo4.Text) & "'"
        If Campo5.Text <> "" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and campo5 = '" & ConvertiInStringa(Campo5.Text) & "'"

        'Prezzo
        If NascondiPrezziZero.Checked = True Then
            ' NULL and a price stored as 0 both count as "no price" here, in this filter and in
            ' the opposite one.
            QueryComuneXLSRMS = QueryComuneXLSRMS & " and not isnull(" & CampoAssociatoInQuery & ") and " & CampoAssociatoInQuery & " <> 0"
        End If

        ' This is the reverse of the filter above and keeps only articles whose chosen price is
        ' NULL or 0.
        If NascondiPrezziDiversiDaZero.Checked = True Then
            QueryComuneXLSRMS = QueryComuneXLSRMS & " and (isnull(" & CampoAssociatoInQuery & ") or " & CampoAssociatoInQuery & " = 0)"
        End If


        ' A bound of 0 counts as no bound, so a minimum of exactly zero cannot be set. Str always
        ' uses a period for decimals, so a value of 12.5 is written into the SQL as " 12.5"
        ' whatever the regional settings.
        If ConvertiInNumero(PrezzoDa.Text) <> 0 Then
            QueryComuneXLSRMS = QueryComuneXLSRMS & " and " & CampoAssociatoInQuery & " >= " & Str(ConvertiInNumero(PrezzoDa.Text)) & " "
        End If

        ' The upper bound follows the same rule: it applies only when non-zero and is compared
        ' with the column chosen from ComboPrezzo.
        If ConvertiInNumero(PrezzoA.Text) <> 0 Then
            QueryComuneXLSRMS = QueryComuneXLSRMS & " and " & CampoAssociatoInQuery & " <= " & Str(ConvertiInNumero(PrezzoA.Text)) & " "
        End If

        'Quantita
        If CodiceMagazzino.Text <> "Tutti" Then
            ' With one warehouse chosen, the quantity tests use that warehouse's row. Minus three
            ' passes the second and third tests but fails the first. NULL passes the first and
            ' third, but never the non-zero test, because a comparison with NULL is never true.
            If NoQtaMinoreDiZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaMagazziniAssociataArticoli.qta >= 0 or isnull(TabellaMagazziniAssociataArticoli.qta))"
            If NoQtaUgualeAZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaMagazziniAssociataArticoli.qta > 0 or TabellaMagazziniAssociataArticoli.qta < 0) "
            If NoQtaMaggioreDiZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaMagazziniAssociataArticoli.qta <= 0 or isnull(TabellaMagazziniAssociataArticoli.qta)) "
        Else
            ' With "Tutti", the same three tests use the article's total quantity instead of a
            ' warehouse row.
            If NoQtaMinoreDiZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaArticoli.qta >= 0 or isnull(TabellaArticoli.qta))"
            If NoQtaUgualeAZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaArticoli.qta > 0 or TabellaArticoli.qta < 0) "
            If NoQtaMaggioreDiZero.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and (TabellaArticoli.qta <= 0 or isnull(TabellaArticoli.qta)) "
        End If

        'Ordinati
        If VisualizzaOrdinatiDaCliente.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and OrdinatiPerCliente > 0 "
        ' A NULL in either ordered column fails the "> 0" test, so such articles are left out when
        ' the box is checked.
        If VisualizzaOrdinatiAFornitore.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and OrdinatiAFornitore > 0 "

        'Non movimentano
        If VisualizzaNonMovimentano.Checked = True Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and NonMovimentaMagazzino = 1  "

        'Magazzino
        If CodiceMagazzino.Text <> "Tutti" Then QueryComuneXLSRMS = QueryComuneXLSRMS & " and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "

        ' GROUP BY must come after every WHERE condition; anything appended after this line would
        ' no longer be a filter.
        QueryComuneXLSRMS = QueryComuneXLSRMS & " GROUP BY TabellaArticoli.Indice "

        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            QueryComuneXLSRMS = TraduciQueryPerSQL(QueryComuneXLSRMS)
        End If

        ComandoSql.CommandText = QueryComuneXLSRMS
        ' ExecuteReader does not open the connection, so ConnessioneDB must already be open. If it
        ' is not, the error handler takes over.
        ComandoSql.Connection = ConnessioneDB
        Dim RDR As OleDbDataReader
        RDR = ComandoSql.ExecuteReader
        ' With no matching rows, the file still holds the root element with Data, Magazzino and
        ' NroArticoli.
        If RDR.HasRows Then
            While RDR.Read

                ' One element per article, named after its code encoded as a valid XML name,
                ' closed before the next row.
                writerXML.WriteStartElement(System.Xml.XmlConvert.EncodeName(RDR.Item("Codice")))

                ' Descrizione is the only field written for every article without a NULL test; all
                ' other fields below are optional.
                writerXML.WriteElementString("Descrizione", RDR.Item("Descrizione"))

                ' AndAlso keeps the empty-string comparison from running on a DBNull value. An
                ' empty or NULL unit produces no UM element.
                If IsDBNull(RDR.Item("UM")) = False AndAlso RDR.Item("UM") <> "" Then
                    writerXML.WriteElementString("UM", RDR.Item("UM"))
                End If

                ' Both VAT columns must be present. If either is NULL, neither CodiceIva nor
                ' ValoreIva is written.
                If IsDBNull(RDR.Item("ValoreIva")) = False And IsDBNull(RDR.Item("CodiceIva")) = False Then
                    writerXML.WriteElementString("CodiceIva", RDR.Item("CodiceIva"))
                    writerXML.WriteElementString("ValoreIva", RDR.Item("ValoreIva"))
                End If

                ' Notes come from the PrimoDiNote alias of the query but are written under the
                ' name Note.
                If IsDBNull(RDR.Item("PrimoDiNote")) = False AndAlso RDR.Item("PrimoDiNote") <> "" Then
                    writerXML.WriteElementString("Note", RDR.Item("PrimoDiNote"))
                End If

                If IsDBNull(RDR.Item("Campo1")) = False AndAlso RDR.Item("Campo1") <> "" Then
                    ' The element name is the configured field name without its last character. A
                    ' seven-character name gives an element named by its first six. An empty name
                    ' would make Mid fail and send control to the error handler.
                    writerXML.WriteElementString(Mid(g_NomeCampo1Articolo, 1, g_NomeCampo1Articolo.Length - 1), RDR.Item("Campo1"))
                End If
                If IsDBNull(RDR.Item("Campo2")) = False AndAlso RDR.Item("Campo2") <> "" Then
                    writerXML.WriteElementString(Mid(g_NomeCampo2Articolo, 1, g_NomeCampo2Articolo.Length - 1), RDR.Item("Campo2"))
                End If
                If IsDBNull(RDR.Item("Campo3")) = False AndAlso RDR.Item("Campo3") <> "" Then
                    writerXML.WriteElementString(Mid(g_NomeCampo3Articolo, 1, g_NomeCampo3Articolo.Length - 1), RDR.Item("Campo3"))
                End If
                If IsDBNull(RDR.Item("Campo4")) = False AndAlso RDR.Item("Campo4") <> "" Then
                    writerXML.WriteElementString(Mid(g_NomeCampo4Articolo, 1, g_NomeCampo4Articolo.Length - 1), RDR.Item("Campo4"))
                End If
                If IsDBNull(RDR.Item("Campo5")) = False AndAlso RDR.Item("Campo5") <> "" Then
                    ' Unlike the first four custom fields, the fifth is written under a fixed
                    ' element name, not one taken from configuration.
                    writerXML.WriteElementString("GruppoProvvigioni", RDR.Item("Campo5"))
                End If

                '****************
                'LISTINO ACQUISTO
                '****************
                If IsDBNull(RDR.Item("PrezzoAcquisto")) = False Then

                    ' The whole purchase block is written only when the purchase price without VAT
                    ' exists. A NULL price means no ListinoAcquisto element at all.
                    writerXML.WriteStartElement("ListinoAcquisto")

                    If IsDBNull(RDR.Item("PrezzoAcquisto")) = False Then
                        ' FormatNumber rounds to g_DecimaliPrezzo decimals and uses the regional
                        ' separators. With two decimals, 1234.5 becomes "1,234.50" under English
                        ' settings and "1.234,50" under Italian ones.
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoAcquisto"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoAcquistoIvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoAcquistoIvaInclusa"), g_DecimaliPrezzo))
                    End If

                    ' The discount text is written only when non-empty. Valore, holding the first
                    ' discount value, sits inside the same test, so it never appears without
                    ' Sconti.
                    If IsDBNull(RDR.Item("ScontoAcquistoTEXT")) = False Then
                        If RDR.Item("ScontoAcquistoTEXT") <> "" Then
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoAcquistoTEXT"))
                            If IsDBNull(RDR.Item("Sconto1Acquisto")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Acquisto"))
                            End If
                        End If
                    End If

                    ' Closes ListinoAcquisto. Each price-list block must close its own element
                    ' before the next one starts, or later elements would nest inside it.
                    writerXML.WriteEndElement()

                End If

                '******************
                'LISTINO VENDITA 1
                '******************

                If IsDBNull(RDR.Item("PrezzoVendita1")) = False Then

                    ' Sale list 1 follows the purchase layout: Imponibile, Ivato, then Sconti with
                    ' Valore, all gated on the price without VAT.
                    writerXML.WriteStartElement("ListinoVendita1")

                    If IsDBNull(RDR.Item("PrezzoVendita1")) = False Then
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoVendita1"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoVendita1IvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoVendita1IvaInclusa"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("ScontoVendita1TEXT")) = False Then
                        If RDR.Item("ScontoVendita1TEXT") <> "" Then
                            ' Only the first discount value of list 1 is written as Valore, under
                            ' the text in Sconti.
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoVendita1TEXT"))
                            If IsDBNull(RDR.Item("Sconto1Vendita1")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Vendita1"))
                            End If
                        End If
                    End If

                    writerXML.WriteEndElement()

                End If

                '******************
                'LISTINO VENDITA 2
                '******************
                If IsDBNull(RDR.Item("PrezzoVendita2")) = False Then

                    ' Sale list 2 has the same structure; the whole block is skipped when
                    ' PrezzoVendita2 is NULL.
                    writerXML.WriteStartElement("ListinoVendita2")

                    If IsDBNull(RDR.Item("PrezzoVendita2")) = False Then
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoVendita2"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoVendita2IvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoVendita2IvaInclusa"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("ScontoVendita2TEXT")) = False Then
                        If RDR.Item("ScontoVendita2TEXT") <> "" Then
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoVendita2TEXT"))
                            If IsDBNull(RDR.Item("Sconto1Vendita2")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Vendita2"))
                            End If

                        End If
                    End If

                    writerXML.WriteEndElement()

                End If

                '******************
                'LISTINO VENDITA 3
                '******************
                If IsDBNull(RDR.Item("PrezzoVendita3")) = False Then

                    ' Sale list 3 has the same structure and the same gate on the price without
                    ' VAT.
                    writerXML.WriteStartElement("ListinoVendita3")

                    If IsDBNull(RDR.Item("PrezzoVendita3")) = False Then
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoVendita3"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoVendita3IvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoVendita3IvaInclusa"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("ScontoVendita3TEXT")) = False Then
                        If RDR.Item("ScontoVendita3TEXT") <> "" Then
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoVendita3TEXT"))
                            If IsDBNull(RDR.Item("Sconto1Vendita3")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Vendita3"))
                            End If
                        End If
                    End If

                    writerXML.WriteEndElement()

                End If

                '******************
                'LISTINO VENDITA 4
                '******************
                If IsDBNull(RDR.Item("PrezzoVendita4")) = False Then

                    ' Sale list 4 has the same structure and the same gate.
                    writerXML.WriteStartElement("ListinoVendita4")

                    If IsDBNull(RDR.Item("PrezzoVendita4")) = False Then
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoVendita4"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoVendita4IvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoVendita4IvaInclusa"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("ScontoVendita4TEXT")) = False Then
                        If RDR.Item("ScontoVendita4TEXT") <> "" Then
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoVendita4TEXT"))
                            If IsDBNull(RDR.Item("Sconto1Vendita4")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Vendita4"))
                            End If
                        End If
                    End If

                    writerXML.WriteEndElement()

                End If

                '******************
                'LISTINO VENDITA 5
                '******************
                If IsDBNull(RDR.Item("PrezzoVendita5")) = False Then

                    ' Sale list 5 is the last price block. Its element closes before the stock
                    ' fields are written.
                    writerXML.WriteStartElement("ListinoVendita5")

                    If IsDBNull(RDR.Item("PrezzoVendita5")) = False Then
                        writerXML.WriteElementString("Imponibile", FormatNumber(RDR.Item("PrezzoVendita5"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("PrezzoVendita5IvaInclusa")) = False Then
                        writerXML.WriteElementString("Ivato", FormatNumber(RDR.Item("PrezzoVendita5IvaInclusa"), g_DecimaliPrezzo))
                    End If

                    If IsDBNull(RDR.Item("ScontoVendita5TEXT")) = False Then
                        If RDR.Item("ScontoVendita5TEXT") <> "" Then
                            writerXML.WriteElementString("Sconti", RDR.Item("ScontoVendita5TEXT"))
                            If IsDBNull(RDR.Item("Sconto1Vendita5")) = False Then
                                writerXML.WriteElementString("Valore", RDR.Item("Sconto1Vendita5"))
                            End If
                        End If
                    End If

                    writerXML.WriteEndElement()

                End If

                ' The minimum stock and reorder quantities are written as raw values turned into
                ' text, with no decimal formatting, and each is omitted when NULL.
                If IsDBNull(RDR.Item("ScortaMinima")) = False Then
                    writerXML.WriteElementString("ScortaMinima", RDR.Item("ScortaMinima"))
                End If

                If IsDBNull(RDR.Item("QuantitaRiordino")) = False Then
                    writerXML.WriteElementString("QuantitaRiordino", RDR.Item("QuantitaRiordino"))
                End If

                ' Giacenza follows the same split as the quantity filters: the warehouse quantity when
                ' one warehouse is chosen, otherwise the article total. A NULL is written as "0",
                ' so the element is always present.
                If CodiceMagazzino.Text <> "Tutti" Then
                    ' The SommaDiQtaMagazzino alias holds the first joined warehouse quantity, the
                    ' same value as QtaMagazzino.
                    If IsDBNull(RDR.Item("SommaDiQtaMagazzino")) = False Then
                        writerXML.WriteElementString("Giacenza", RDR.Item("SommaDiQtaMagazzino"))
                    Else
                        writerXML.WriteElementString("Giacenza", "0")
                    End If
                Else
                    If IsDBNull(RDR.Item("QtaTotale")) = False Then
                        writerXML.WriteElementString("Giacenza", RDR.Item("QtaTotale"))
                    Else
                        writerXML.WriteElementString("Giacenza", "0")
                    End If
                End If

                ' The Immagine block appears only when the first joined image row has data. Both
                ' the file name and the path come from the article's Indice.
                If IsDBNull(RDR.Item("ImmagineArticolo")) = False Then

                    writerXML.WriteStartElement("Immagine")
                    ' The image is saved before its size is looked up for the same folder and
                    ' name. For Indice 42, Percorso becomes the full path ending in
                    ' Immagini\42.bmp.
                    SalvaImmagineInCartella(CartellaImmagini, RDR.Item("Indice"))
                    writerXML.WriteElementString("Percorso", CartellaImmagini & RDR.Item("Indice") & ".bmp")
                    writerXML.WriteElementString("Byte", DimensioneFile(CartellaImmagini, RDR.Item("Indice") & ".bmp"))
                    writerXML.WriteEndElement()

                End If

                ' Closes the article element opened from the encoded Codice, so the next row
                ' starts a sibling element.
                writerXML.WriteEndElement()

                ' DoEvents lets the bar repaint during a long export, and it also lets the form
                ' handle other user input before the next row is read.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                Application.DoEvents()


            End While

        End If
        ' The reader is closed before the root element, so the connection is free again once the
        ' file is finished.
        RDR.Close()

        ' Closing the root and then the writer writes out the buffered text and releases the file.
        ' Until then the XML on disk is incomplete.
        writerXML.WriteEndElement()
        writerXML.Flush()
        writerXML.Close()

        Console.ReadLine()

        ' This is reached only when the export succeeded. The error path below neither shows
        ' F_MsgBox nor starts the timer.
        F_MsgBox.Show()
        TimerProgressBarEsportazione.Start()

        ' Exit Sub keeps a successful run from falling through into the error label.
        Exit Sub
errore:
        ' The message shows the VB error number and description from Err, then cleanup runs.
        MsgBox("Si è verificato un errore durante l'esportazione!" & vbCr & _
               "Errore: " & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical)
        If RDR IsNot Nothing AndAlso Not RDR.IsClosed Then
            RDR.Close()
        End If
        ' The writer is Nothing when the failure came before it was created. Otherwise whatever
        ' was written so far is flushed, leaving a truncated XML file on disk.
        If writerXML IsNot Nothing Then
            writerXML.Flush()
            writerXML.Close()
        End If
    End Sub


#End Region

End Class
