' Exports the articles matching the warehouse form's current filters to a CSV file, with an image
' folder placed beside it. The click handler first checks activation and that the grid has rows,
' then asks for a target path, creates the folders and writes a header line. Next it builds the
' query from the same filter controls, reads one grouped row per article and writes one line per
' article, advancing the menu progress bar. Failures go through the On Error handler: error 57
' stops the export and calls ChiudiEsportazione to close the reader and the writer, while any
' other error is reported once and execution resumes at the statement after the one that failed.
Imports System.Data.OleDb
Imports System
Imports System.IO


Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form


    Private Sub InCSVcompletaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InCSVcompletaToolStripMenuItem.Click



        ' These locals are declared before On Error is armed, so the handler can always refer to
        ' them; the reader and writer stay Nothing until assigned, and ChiudiEsportazione checks
        ' for that.
        Dim sSQL As String

        Dim PrezzoDaQuery As String
        Dim Ris_ElencoArticoli As OleDbDataReader

        Dim Immagine As String
        Dim CartellaSalvataggio As String
        Dim CartellaImmagini As String

        Dim g_StreamElencoArt As StreamWriter

        Dim riga As String

        Dim Prezzo As Double
        Dim Sconto1 As Double
        Dim Sconto2 As Double

        ' Never set before the loop, so it starts False; the error handler sets it so that only
        ' one error message appears and the final success message is suppressed.
        Dim i_Flag_AvvisoFileInUso As Boolean


        On Error GoTo l_Errore

        Dim cmd_ElencoArticoli As New OleDbCommand

        Dim Separatore As String

        ' In a non-activated copy the export stops here, before any dialog or file is touched, and
        ' the licence form is shown modally instead.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If




        ' An empty grid ends the export before the save dialog opens, so no file or folder is
        ' created.
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The separator is quote, comma, quote, so consecutive values come out as "a","b"; each
        ' line opens its first quoted field by hand and closes the last one by hand.
        Separatore = ""","""

        ' The bar is sized on the grid's row count, while it is advanced once per article written
        ' by the query loop below, which applies the form's filters again.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0



        SaveFileDialog1.Filter = "File CSV|*.csv"
        SaveFileDialog1.FileName = "ElencoArticoli"
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file csv"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Immagine holds the chosen CSV path here; it is rewritten below to point inside the
            ' new export folder.
            Immagine = SaveFileDialog1.FileName

        Else
            ' Cancelling the dialog exits with nothing created.
            Exit Sub
        End If

        ' The export gets its own folder named after the file. For example, choosing
        ' D:\Export\Listino.csv gives D:\Export\Listino\ as the save folder,
        ' D:\Export\Listino\Immagini\ as the image folder and D:\Export\Listino\Listino.csv as the
        ' file actually written.
        CartellaSalvataggio = System.IO.Path.GetDirectoryName(Immagine) & "\" & System.IO.Path.GetFileNameWithoutExtension(Immagine) & "\"
        CartellaImmagini = System.IO.Path.GetDirectoryName(Immagine) & "\" & System.IO.Path.GetFileNameWithoutExtension(Immagine) & "\" & "Immagini\"
        Immagine = CartellaSalvataggio & System.IO.Path.GetFileName(Immagine)

        'creiamo la cartella se non esiste
        System.IO.Directory.CreateDirectory(CartellaSalvataggio)
        ' Directory.CreateDirectory does nothing when the folder already exists, so exporting
        ' twice to the same name reuses both folders.
        System.IO.Directory.CreateDirectory(CartellaImmagini)


        Me.Cursor = Cursors.WaitCursor


        ' File.CreateText replaces any existing file at this path and writes UTF-8 text.
        g_StreamElencoArt = File.CreateText(Immagine)

        ' The header follows the same layout as the data lines: ID is unquoted and the seven
        ' remaining names are quoted and joined by the separator.
        g_StreamElencoArt.WriteLine("ID,""Codice" & Separatore & "Descrizione" & Separatore & "Codice IVA" & Separatore & "Note" & Separatore & "Imponibile" & Separatore & "Giacenza" & Separatore & "Immagine""")

        riga = ""

        PrezzoDaQuery = ""

        ' Maps the price list shown in the combo to its column name for the price filters below;
        ' if the text matches none of these, PrezzoDaQuery stays empty.
        If ComboPrezzo.Text = "Acquisto" Then PrezzoDaQuery = "PrezzoAcquisto"
        If ComboPrezzo.Text = "Vendita 1" Then PrezzoDaQuery = "PrezzoVendita1"
        If ComboPrezzo.Text = "Vendita 2" Then PrezzoDaQuery = "PrezzoVendita2"
        If ComboPrezzo.Text = "Vendita 3" Then PrezzoDaQuery = "PrezzoVendita3"
        If ComboPrezzo.Text = "Vendita 4" Then PrezzoDaQuery = "PrezzoVendita4"
        If ComboPrezzo.Text = "Vendita 5" Then PrezzoDaQuery = "PrezzoVendita5"
        If ComboPrezzo.Text = "Acquisto i.i." Then PrezzoDaQuery = "PrezzoAcquistoIvaInclusa"
        If ComboPrezzo.Text = "Vendita 1 i.i." Then PrezzoDaQuery = "PrezzoVendita1IvaInclusa"
        If ComboPrezzo.Text = "Vendita 2 i.i." Then PrezzoDaQuery = "PrezzoVendita2IvaInclusa"
        If ComboPrezzo.Text = "Vendita 3 i.i." Then PrezzoDaQuery = "PrezzoVendita3IvaInclusa"
        If ComboPrezzo.Text = "Vendita 4 i.i." Then PrezzoDaQuery = "PrezzoVendita4IvaInclusa"
        If ComboPrezzo.Text = "Vendita 5 i.i." Then PrezzoDaQuery = "PrezzoVendita5IvaInclusa"



        ' The three LEFT JOINs can return several rows per article (one per warehouse, barcode or
        ' image), so the query groups by Indice and takes First() of each column to get one row
        ' per article. SommaDiQtaMagazzino adds up the joined warehouse quantities. The joins also
        ' let the later filters test barcode and warehouse columns.
        sSQL = "Select First(TabellaArticoli.Indice) as Indice, first(TabellaArticoli.Codice) as Codice, first(TabellaArticoli.Descrizione) as Descrizione, first(TabellaArticoli.Descrizione255) as Descrizione255, FIRST(TabellaArticoli.[Note]) as PrimoDiNote , first(TabellaArticoli.UM) as UM, first(TabellaArticoli.PrezzoAcquisto) as PrezzoAcquisto, first(TabellaArticoli.PrezzoAcquistoIvaInclusa) as PrezzoAcquistoIvaInclusa, first(TabellaArticoli.PrezzoVendita1) as PrezzoVendita1, first(TabellaArticoli.PrezzoVendita1IvaInclusa) as PrezzoVendita1IvaInclusa, first(TabellaArticoli.PrezzoVendita2) as PrezzoVendita2, first(TabellaArticoli.PrezzoVendita2IvaInclusa) as PrezzoVendita2IvaInclusa, first(TabellaArticoli.PrezzoVendita3) as PrezzoVendita3, first(TabellaArticoli.PrezzoVendita3IvaInclusa) as PrezzoVendita3IvaInclusa, first(TabellaArticoli.PrezzoVendita4) as PrezzoVendita4, first(TabellaArticoli.PrezzoVendita4IvaInclusa) as PrezzoVendita4IvaInclusa, first(TabellaArticoli.PrezzoVendita5) as PrezzoVendita5, first(TabellaArticoli.PrezzoVendita5IvaInclusa) as PrezzoVendita5IvaInclusa, first(TabellaArticoli.ScontoAcquistoTEXT) as ScontoAcquistoTEXT, first(TabellaArticoli.ScontoVendita1TEXT) as ScontoVendita1TEXT, first(TabellaArticoli.ScontoVendita2TEXT) as ScontoVendita2TEXT, first(TabellaArticoli.ScontoVendita3TEXT) as ScontoVendita3TEXT, first(TabellaArticoli.ScontoVendita4TEXT) as ScontoVendita4TEXT, first(TabellaArticoli.ScontoVendita5TEXT) as ScontoVendita5TEXT, first(TabellaArticoli.Sconto1Acquisto) as Sconto1Acquisto, first(TabellaArticoli.Sconto2Acquisto) as Sconto2Acquisto, first(TabellaArticoli.Sconto1Vendita1) as Sconto1Vendita1, first(TabellaArticoli.Sconto2Vendita1) as Sconto2Vendita1, first(TabellaArticoli.Sconto1Vendita2) as Sconto1Vendita2, first(TabellaArticoli.Sconto2Vendita2) as Sconto2Vendita2, first(TabellaArticoli.Sconto1Vendita3) as Sconto1Vendita3, first(TabellaArticoli.Sconto2Vendita3) as Sconto2Vendita3, first(TabellaArticoli.Sconto1Vendita4) as Sconto1Vendita4, first(TabellaArticoli.Sconto2Vendita4) as Sconto2Vendita4, first(TabellaArticoli.Sconto1Vendita5) as Sconto1Vendita5, first(TabellaArticoli.Sconto2Vendita5) as Sconto2Vendita5, first(TabellaArticoli.ScortaMinima) as ScortaMinima, first(TabellaArticoli.QuantitaRiordino) as QuantitaRiordino, first(TabellaArticoli.Campo1) as Campo1, first(TabellaArticoli.Campo2) as Campo2, first(TabellaArticoli.Campo3) as Campo3, first(TabellaArticoli.Campo4) as Campo4, first(TabellaArticoli.Campo5) as Campo5, first(TabellaArticoli.CodiceIva) as CodiceIva, first(TabellaArticoli.ValoreIva) as ValoreIva, first(TabellaMagazziniAssociataArticoli.Qta) as QtaMagazzino, first(TabellaArticoli.Qta) as QtaTotale, SUM(TabellaMagazziniAssociataArticoli.Qta) as SommaDiQtaMagazzino, first(TabellaArticoli.OrdinatiPerCliente) as PrimoDiOrdinatiPerCliente, first(TabellaArticoli.OrdinatiAFornitore) as PrimoDiOrdinatiAFornitore, first(TabellaArticoli.ArticoloAttivo) as PrimoDiArticoloAttivo, first(TabellaArticoli.EscludiDaStampaListino) as PrimoDiEscludiDaStampaListino, first(TabellaImmagini.Immagine) as ImmagineArticolo From ((TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice) LEFT JOIN TabellaCodiciABarre ON TabellaCodiciABarre.CodiceArticoloAssociato = TabellaArticoli.Codice) LEFT JOIN TabellaImmagini ON TabellaImmagini.IndiceAssociato = TabellaArticoli.Indice  WHERE TabellaArticoli.Indice > 0 "


        ' With a specific warehouse chosen, only active warehouse links are kept; this goes with
        ' the warehouse code filter added further down.
        If CodiceMagazzino.Text <> "Tutti" Then
            sSQL = sSQL & " and TabellaMagazziniAssociataArticoli.Attivo = 1"
        End If


        If SoloAttivi.Checked = True Then
            sSQL = sSQL & " and ArticoloAttivo = 1 "
        End If

        If SoloNonAttivi.Checked = True Then
            sSQL = sSQL & " and ArticoloAttivo = 0 "
        End If

        If SoloArticoli.Checked = True Then
            sSQL = sSQL & " and Tipologia = 'Articolo' "
        End If

        If SoloArticoliComposti.Checked = True Then
            sSQL = sSQL & " and (Tipologia = 'ArticoloCompostoProduzione' or Tipologia = 'ArticoloCompostoKIT') "
        End If


        ' Prefix search compares the leading characters of the field with the typed text. For
        ' example, a code of AB adds left(Codice, 2) = 'AB', so AB100 matches and XAB does not.
        If CercaIniziali.Checked = True Then

            ' filtro per codice articolo
            If Codice.Text <> "" Then
                ' Every text typed by the user goes through ConvertiInStringa before it is placed
                ' between the SQL quotes.
                sSQL = sSQL & " and left(Codice, " & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "' "
            End If

            ' filtro per descrizione articolo
            If Descrizione.Text <> "" Then
                sSQL = sSQL & " and left(Descrizione255, " & Len(Descrizione.Text) & ") = '" & ConvertiInStringa(Descrizione.Text) & "' "
            End If

            ' filtro per codice aggiuntivo
            If Trim(CodiceAggiuntivo.Text) <> "" Then

                sSQL = sSQL & " and left(TabellaCodiciABarre.CodiceABarre, " & Len(CodiceAggiuntivo.Text) & ") = '" & ConvertiInStringa(CodiceAggiuntivo.Text) & "' "

            End If

        End If


        ' Substring search wraps the text in % wildcards, so AB matches AB100 and XAB alike.
        If CercaInQualunqueParte.Checked = True Then


            ' cerco in qualunque scorrendo due volte l'apice se ce ne sono


            ' filtro per codice articolo
            If Codice.Text <> "" Then
                sSQL = sSQL & " and Codice like '%" & ConvertiInStringa(Codice.Text) & "%' "
            End If

            ' filtro per descrizione articolo
            If Descrizione.Text <> "" Then
                sSQL = sSQL & " and Descrizione255 like '%" & ConvertiInStringa(Descrizione.Text) & "%' "
            End If

            ' filtro per codice aggiuntivo
            If Trim(CodiceAggiuntivo.Text) <> "" Then

                sSQL = sSQL & " and TabellaCodiciABarre.CodiceABarre like '%" & ConvertiInStringa(CodiceAggiuntivo.Text) & "%' "

            End If


        End If


        ' Exact search requires the whole field to equal the text.
        If CercaEsatta.Checked = True Then


            ' filtro per codice articolo
            If Codice.Text <> "" Then
                sSQL = sSQL & " and Codice = '" & ConvertiInStringa(Codice.Text) & "' "
            End If

            ' filtro per descrizione articolo
            If Descrizione.Text <> "" Then
                sSQL = sSQL & " and Descrizione255 = '" & ConvertiInStringa(Descrizione.Text) & "' "
            End If

            ' filtro per codice aggiuntivo
            If Trim(CodiceAggiuntivo.Text) <> "" Then

                sSQL = sSQL & " and TabellaCodiciABarre.CodiceABarre = '" & ConvertiInStringa(CodiceAggiuntivo.Text) & "' "

            End If


        End If


        ' Each non-empty custom field adds an exact-equality condition; empty fields add no
        ' filter.
        If Campo1.Text <> "" Then
            sSQL = sSQL & " and campo1 = '" & ConvertiInStringa(Campo1.Text) & "'"
        End If

        If Campo2.Text <> "" Then
            sSQL = sSQL & " and campo2 = '" & ConvertiInStringa(Campo2.Text) & "'"
        End If

        If Campo3.Text <> "" Then
            sSQL = sSQL & " and campo3 = '" & ConvertiInStringa(Campo3.Text) & "'"
        End If

        If Campo4.Text <> "" Then
            sSQL = sSQL & " and campo4 = '" & ConvertiInStringa(Campo4.Text) & "'"
        End If

        If Campo5.Text <> "" Then
            sSQL = sSQL & " and campo5 = '" & ConvertiInStringa(Campo5.Text) & "'"
        End If


        ' Keeps only articles whose selected price is neither null nor zero; the next option keeps
        ' the opposite set.
        If NascondiPrezziZero.Checked = True Then
            sSQL = sSQL & " and not isnull(" & PrezzoDaQuery & ") and " & PrezzoDaQuery & " <> 0"
        End If

        If NascondiPrezziDiversiDaZero.Checked = True Then
            sSQL = sSQL & " and (isnull(" & PrezzoDaQuery & ") or " & PrezzoDaQuery & " = 0)"
        End If

        ' A bound of zero means no bound. Str formats the number with a period decimal separator
        ' whatever the regional settings, so 12,5 typed in an Italian locale becomes " 12.5" in
        ' the SQL.
        If ConvertiInNumero(PrezzoDa.Text) <> 0 Then
            sSQL = sSQL & " and " & PrezzoDaQuery & " >= " & Str(ConvertiInNumero(PrezzoDa.Text)) & " "
        End If

        If ConvertiInNumero(PrezzoA.Text) <> 0 Then
            sSQL = sSQL & " and " & PrezzoDaQuery & " <= " & Str(ConvertiInNumero(PrezzoA.Text)) & " "
        End If


        ' Quantity filters test the joined warehouse quantity when a warehouse is chosen, and the
        ' article's total quantity for Tutti.
        If CodiceMagazzino.Text <> "Tutti" Then

            If NoQtaMinoreDiZero.Checked = True Then
                sSQL = sSQL & " and (TabellaMagazziniAssociataArticoli.qta >= 0 or isnull(TabellaMagazziniAssociataArticoli.qta))"
            End If

            ' The pair of strict comparisons excludes zero, and it also drops rows where the
            ' quantity is null, since both comparisons fail on null.
            If NoQtaUgualeAZero.Checked = True Then
                sSQL = sSQL & " and (TabellaMagazziniAssociataArticoli.qta > 0 or TabellaMagazziniAssociataArticoli.qta < 0) "
            End If

            If NoQtaMaggioreDiZero.Checked = True Then
                sSQL = sSQL & " and (TabellaMagazziniAssociataArticoli.qta <= 0 or isnull(TabellaMagazziniAssociataArticoli.qta)) "
            End If

        Else

            If NoQtaMinoreDiZero.Checked = True Then
                sSQL = sSQL & " and (TabellaArticoli.qta >= 0 or isnull(TabellaArticoli.qta))"
            End If

            If NoQtaUgualeAZero.Checked = True Then
                sSQL = sSQL & " and (TabellaArticoli.qta > 0 or TabellaArticoli.qta < 0) "
            End If

            If NoQtaMaggioreDiZero.Checked = True Then
                sSQL = sSQL & " and (TabellaArticoli.qta <= 0 or isnull(TabellaArticoli.qta)) "
            End If
        End If

        If VisualizzaOrdinatiDaCliente.Checked Then
            sSQL = sSQL & " and OrdinatiPerCliente > 0 "
        End If

        If VisualizzaOrdinatiAFornitore.Checked Then
            sSQL = sSQL & " and OrdinatiAFornitore > 0 "
        End If

        If VisualizzaNonMovimentano.Checked Then
            sSQL = sSQL & " and NonMovimentaMagazzino = 1  "
        End If


        ' Limits the joined warehouse rows to the selected warehouse, so QtaMagazzino in the
        ' result is that warehouse's quantity.
        If CodiceMagazzino.Text <> "Tutti" Then
            sSQL = sSQL & " and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
        End If



        ' Grouping goes after all the WHERE conditions, so the filters apply to the joined rows
        ' before aggregation.
        sSQL = sSQL & " GROUP BY TabellaArticoli.Indice "

        ' For cloud archives the finished text is passed through TraduciQueryPerSQL before it is
        ' executed.
        If g_ArchivioinCloud = True Then sSQL = TraduciQueryPerSQL(sSQL)

        cmd_ElencoArticoli.CommandText = sSQL
        cmd_ElencoArticoli.Connection = ConnessioneDB

        Ris_ElencoArticoli = cmd_ElencoArticoli.ExecuteReader

        ' If no article matches, the file keeps only its header line, but the success message is
        ' still shown.
        If Ris_ElencoArticoli IsNot Nothing AndAlso Ris_ElencoArticoli.HasRows Then

            While Ris_ElencoArticoli.Read


                ' Price and discounts are reset for each row, so a null column or an unmatched
                ' price list never carries values over from the previous article.
                riga = ""

                Prezzo = 0

                Sconto1 = 0
                Sconto2 = 0


                ' Skipped rows neither write a line nor advance the progress bar.
                If Ris_ElencoArticoli("Codice") <> "ARTGEN" Then 'non salviamo l'articolo generico


                    ' A null note becomes an empty quoted field, so the column count stays the
                    ' same either way.
                    If IsDBNull(Ris_ElencoArticoli("PrimoDiNote")) = False Then

                        riga = Ris_ElencoArticoli("Indice") & ",""" & Ris_ElencoArticoli("Codice") & Separatore & Ris_ElencoArticoli("Descrizione") & Separatore & Ris_ElencoArticoli("CodiceIva") & Separatore & Ris_ElencoArticoli("PrimoDiNote") & Separatore

                    Else

                        riga = Ris_ElencoArticoli("Indice") & ",""" & Ris_ElencoArticoli("Codice") & Separatore & Ris_ElencoArticoli("Descrizione") & Separatore & Ris_ElencoArticoli("CodiceIva") & Separatore & "" & Separatore

                    End If

                    ' Picks the price column and the discount pair for the chosen list. The
                    ' VAT-inclusive variants read their own price column but share the discount
                    ' columns of the matching net list. Any null column leaves its value at zero.
                    Select Case ComboPrezzo.Text

                        Case "Acquisto"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoAcquisto")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoAcquisto")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Acquisto")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Acquisto")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Acquisto")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Acquisto")


                        Case "Acquisto i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoAcquistoIvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoAcquistoIvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Acquisto")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Acquisto")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Acquisto")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Acquisto")


                        Case "Vendita 1"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita1")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita1")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita1")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita1")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita1")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita1")

                        Case "Vendita 1 i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita1IvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita1IvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita1")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita1")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita1")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita1")


                        Case "Vendita 2"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita2")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita2")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita2")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita2")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita2")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita2")

                        Case "Vendita 2 i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita2IvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita2IvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita2")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita2")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita2")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita2")

                        Case "Vendita 3"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita3")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita3")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita3")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita3")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita3")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita3")

                        Case "Vendita 3 i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita3IvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita3IvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita3")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita3")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita3")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita3")


                        Case "Vendita 4"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita4")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita4")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita4")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita4")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita4")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita4")

                        Case "Vendita 4 i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita4IvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita4IvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita4")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita4")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita4")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita4")


                        Case "Vendita 5"

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita5")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita5")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita5")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita5")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita5")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita5")

                        Case "Vendita 5 i.i."

                            If IsDBNull(Ris_ElencoArticoli("PrezzoVendita5IvaInclusa")) = False Then Prezzo = Ris_ElencoArticoli("PrezzoVendita5IvaInclusa")
                            If IsDBNull(Ris_ElencoArticoli("Sconto1Vendita5")) = False Then Sconto1 = Ris_ElencoArticoli("Sconto1Vendita5")
                            If IsDBNull(Ris_ElencoArticoli("Sconto2Vendita5")) = False Then Sconto2 = Ris_ElencoArticoli("Sconto2Vendita5")
                        ' With an unrecognised list the price and both discounts stay zero, and
                        ' the line still gets a price field.
                        Case Else
                            riga = riga & ""
                    End Select

                    ' The discounted price is formatted with g_DecimaliPrezzo decimals by
                    ' FormatNumber, which follows the regional settings; the surrounding quotes
                    ' keep a comma decimal separator inside one field.
                    riga = riga & FormatNumber(CalcolaSconto(Prezzo, Sconto1, Sconto2), g_DecimaliPrezzo) & Separatore



                    ' With a warehouse chosen, the value is that warehouse's quantity for the article.
                    ' Otherwise it is the article's own total. A null is written as a formatted
                    ' zero.
                    If CodiceMagazzino.Text <> "Tutti" Then

                        If IsDBNull(Ris_ElencoArticoli("QtaMagazzino")) = False Then
                            riga = riga & FormatNumber(Ris_ElencoArticoli("QtaMagazzino"), g_DecimaliQta) & Separatore

                        Else

                            ' Keeps the quantity column present for articles with no value.
                            riga = riga & FormatNumber(ConvertiInNumero("0"), g_DecimaliQta) & Separatore

                        End If

                    Else

                        If IsDBNull(Ris_ElencoArticoli("QtaTotale")) = False Then
                            riga = riga & FormatNumber(Ris_ElencoArticoli("QtaTotale"), g_DecimaliQta) & Separatore

                        Else

                            riga = riga & FormatNumber(ConvertiInNumero("0"), g_DecimaliQta) & Separatore

                        End If

                    End If


                    ' Articles with an image get it saved through SalvaImmagineInCartella under
                    ' their Indice, and the line records the path in the image folder with the
                    ' Indice and a .bmp name, for example D:\Export\Listino\Immagini\12.bmp,
                    ' followed by the closing quote.
                    If IsDBNull(Ris_ElencoArticoli("ImmagineArticolo")) = False Then

                        SalvaImmagineInCartella(CartellaImmagini, Ris_ElencoArticoli("Indice"))
                        riga = riga & CartellaImmagini & Ris_ElencoArticoli("Indice") & ".bmp" & """"

                    Else

                        ' Without an image only the closing quote is written, which leaves the
                        ' last field as "".
                        riga = riga & Chr(34)

                    End If


                    g_StreamElencoArt.WriteLine(riga)


                    ProgressBarMenu.Value = ProgressBarMenu.Value + 1

                    ' Lets the form repaint and handle pending events on each line, so the
                    ' progress bar visibly advances during a long export.
                    System.Windows.Forms.Application.DoEvents()


                End If



            End While

        End If


        ' Reached with or without rows, so the reader is always closed on the normal path; closing
        ' the writer flushes the last lines to disk.
        Ris_ElencoArticoli.Close()

        g_StreamElencoArt.Close()

        ' The log entry is written unless operation logging is disabled.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione articoli di magazzino in CSV", False)
        End If

        Me.Cursor = Cursors.Default


        ' The success message is suppressed if any error was reported during the run.
        If i_Flag_AvvisoFileInUso = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)

        TimerProgressBarEsportazione.Start()

        Exit Sub


l_Errore:


        ' Error 57 is treated as the target file being in use: the message is shown, reader and
        ' writer are closed, the cursor is restored and the export stops without resuming.
        If Err.Number = 57 Then

            MsgBox("File in uso!", MsgBoxStyle.Critical)
            ChiudiEsportazione(Ris_ElencoArticoli, g_StreamElencoArt)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Any other error is reported once; after that the flag silences further error messages
        ' and the final success message.
        If i_Flag_AvvisoFileInUso = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)


        i_Flag_AvvisoFileInUso = True

        ' Resume Next continues at the statement after the one that failed. A bad article value
        ' therefore drops only that step, and the rest of the export carries on.
        Resume Next


    End Sub

    ''' <summary>
    ''' Closes whichever of the reader and the writer was opened. Each close is wrapped in its own
    ''' Try, so a failure closing the reader still lets the writer close, and every exception is
    ''' discarded. Nothing arguments, as when the error comes before the file or the query is
    ''' opened, are skipped.
    ''' </summary>
    Private Sub ChiudiEsportazione(ByVal Lettore As OleDbDataReader, ByVal Flusso As StreamWriter)
        Try
            If Lettore IsNot Nothing Then Lettore.Close()
        Catch
        End Try
        Try
            If Flusso IsNot Nothing Then Flusso.Close()
        Catch
        End Try
    End Sub


End Class
