' A partial form that keeps an article's stock and related data in step with the database, and
' fills the form's lookup lists. Every database step builds SQL text, mostly in the shared
' g_Comando, and runs it through OleDb commands on the shared ConnessioneDB, so that connection
' must be open before any of these methods run. Indice drives the form's mode: zero means a new
' article and non-zero means a loaded one, and Indice_TextChanged switches controls between the
' two. Pressing Enter in Codice looks the typed code up first as an article code and then as a
' barcode, and writes the found index into Indice to load the article. The VAT and unit-of-measure
' lists come from the global arrays VCodiciIva and VCodiciUM, scanned from row 1 up to row 50
' until the first empty entry.
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

#Region "Form"

    ''' <summary>
    ''' Records the quantity typed in Giacenza as one manual movement row, then has
    ''' AggiornaSaldoArticolo recompute the article's balance for the current warehouse.
    ''' </summary>
    Public Sub AggiornaGiacenzaArticoloManualmente()

        Dim Comando As New OleDb.OleDbCommand

        Cursor = Cursors.WaitCursor

        '-------------------------evento movimentazione per cariche o scariche------------------'
        Dim Giacenza As Double
        Dim Differenza As Double
        Dim Caricato As Double


        ' The baseline is zero, so the typed value is taken whole as the movement. Typing 12 gives
        ' Differenza 12 and a Carica, typing -5 gives Differenza 5 and a Scarica, and typing 0
        ' leaves the type empty so both columns get null.
        Giacenza = 0

        Caricato = ConvertiInNumero(Me.Giacenza.Text)

        ' The quantity is stored unsigned because its direction comes from which column, Scarica
        ' or Carica, receives it.
        Differenza = Math.Abs(Giacenza - Caricato) '-> in caso di differenza negativa, fatta, il valore viene comunque preso assoluto

        Dim TipoScaricoCarico As String = ""

        If (Giacenza > Caricato) Then
            TipoScaricoCarico = "Scarica"
        End If

        If (Giacenza < Caricato) Then
            TipoScaricoCarico = "Carica"
        End If

        ' The VALUES appended below follow this column list one for one, so a new column needs a
        ' value added at the same position.
        g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TotaleEvasi, TipoMovimento) "

        g_Comando += "VALUES ("

        g_Comando += "0, " 'Ind documento
        ' Dates go in as quoted text from CStr, so their format follows the current regional
        ' settings.
        g_Comando += "'" & CStr(DateValue(Now.Date)) & "', " 'Datacreazione
        g_Comando += "'" & CStr(DateValue(Now.Date)) & "', " 'Datamodifica
        g_Comando += "'', " 'CodiceDocumento
        g_Comando += "'', " 'Tipodocumento
        ' No document creates this movement, so every document and registry field is left as zero,
        ' empty text or null.
        g_Comando += "Null, " 'Numerodocumento
        g_Comando += "'', " 'Serie documento
        g_Comando += "'" & CStr(DateValue(Now.Date)) & "', " 'Data documento
        g_Comando += "0, " 'Indice anagrafica
        g_Comando += "'', " 'Codice anagrafica
        g_Comando += "'', " 'Ragione sociale
        g_Comando += "'', " 'Indirizzo
        g_Comando += "'', " 'Cap
        g_Comando += "'', " 'Comune
        g_Comando += "'', " 'Provincia
        g_Comando += "'', " 'PartitaIva
        g_Comando += "'', " 'Codice fiscale

        g_Comando += "'" & ConvertiInStringa(Codice.Text) & "',"
        g_Comando += "'" & ConvertiInStringa(Descrizione.Text) & "',"
        g_Comando += "'" & ConvertiInStringa(UM.Text) & "',"
        ' Str always writes a period as the decimal separator, whatever the culture, so 2,5 typed
        ' on an Italian system is sent as 2.5. It also puts a leading space before values that are
        ' not negative.
        g_Comando += "" & Str(Differenza) & ","
        g_Comando += "Null," 'prezzo unitario
        g_Comando += "Null," 'prezzo totale
        g_Comando += "'',"
        g_Comando += "Null," 'valore iva


        ' Only one of Scarica and Carica gets the quantity and the other gets null. When there is
        ' no direction, both are null.
        If (TipoScaricoCarico = "Scarica") Then
            g_Comando += "" & Str(Differenza) & ","
        Else
            g_Comando += "null,"
        End If

        If (TipoScaricoCarico = "Carica") Then
            g_Comando += "" & Str(Differenza) & ","
        Else
            g_Comando += "null,"
        End If


        g_Comando += "null," 'impegna
        g_Comando += "null," 'ordina a cliente
        g_Comando += "null," 'ordina a fornitore
        g_Comando += "'" & CStr(DateValue(Now.Date)) & "', "
        ' This is the same global warehouse code that is passed to AggiornaSaldoArticolo below, so
        ' the new movement and the recomputed balance refer to the same warehouse.
        g_Comando += "'" & ConvertiInStringa(g_CodiceMagazzino) & "',"
        g_Comando += "''," 'numero lotto
        g_Comando += "Null," 'scadenza lotto
        g_Comando += "Null," 'totale evasi
        ' 'Manuale' tags the row as a hand-made adjustment in TipoMovimento.
        g_Comando += "'Manuale' " 'TipoMovimento"
        g_Comando += ")"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        '***********inserimento o scarico dell'articolo*************************
        AggiornaSaldoArticolo(ConvertiInStringa(Codice.Text), ConvertiInStringa(g_CodiceMagazzino))

    End Sub

    ''' <summary>
    ''' Inserts one row into TabellaMagazziniAssociataArticoli for each grid row. Cell 1 gives the
    ''' article code, cell 2 the warehouse code and cell 5 the active flag, and Qta is left null. An
    ''' empty grid writes nothing.
    ''' </summary>
    Public Sub AssociaMagazziniANuovoArticolo()

        Dim Comando As New OleDb.OleDbCommand

        Dim Lista As Integer

        If GrigliaMagazzini.RowCount = 0 Then Exit Sub

        For Lista = 0 To (GrigliaMagazzini.RowCount - 1)

            g_Comando = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) "
            g_Comando += "VALUES ("
            g_Comando += "'" & ConvertiInStringa(GrigliaMagazzini.Rows(Lista).Cells(1).FormattedValue) & "', "
            g_Comando += "'" & ConvertiInStringa(GrigliaMagazzini.Rows(Lista).Cells(2).FormattedValue) & "',"
            g_Comando += "null,"
            ' The Attivo cell is added unquoted, in its text form, so the database has to accept
            ' that text as a literal.
            g_Comando += "" & GrigliaMagazzini.Rows(Lista).Cells(5).Value & "" 'Attivo
            g_Comando += ")"

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        Next

    End Sub

    ''' <summary>
    ''' Writes each grid row's Attivo flag back to its existing association row, matched on article
    ''' code and warehouse code. A grid row with no matching record updates nothing and is not
    ''' inserted.
    ''' </summary>
    Public Sub SalvaSituazioneMagazzini()

        Dim Comando As New OleDb.OleDbCommand
        Dim Lista As Integer

        If GrigliaMagazzini.RowCount = 0 Then Exit Sub

        For Lista = 0 To (GrigliaMagazzini.RowCount - 1)

            g_Comando = "UPDATE TabellaMagazziniAssociataArticoli SET "
            g_Comando += "Attivo = " & GrigliaMagazzini.Rows(Lista).Cells(5).Value & " "
            g_Comando += "WHERE CodiceArticoloAssociato = " & "'" & ConvertiInStringa(GrigliaMagazzini.Rows(Lista).Cells(1).FormattedValue) & "' and CodiceMagazzino = '" & ConvertiInStringa(GrigliaMagazzini.Rows(Lista).Cells(2).FormattedValue) & "'"

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        Next

    End Sub

    ''' <summary>
    ''' Copies every component row of the article indexed by
    ''' g_IndiceArticoloCompostoDaCuiCopiareComponenti onto the current article. The current form's
    ''' Indice, Codice and Descrizione replace the composite fields, and the component's own fields
    ''' are kept.
    ''' </summary>
    Public Sub InserisciArticoliAssociatiInDistintaBase()

        Dim Comando As New OleDb.OleDbCommand
        Dim Comando1 As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader
        Dim ComandoSQL As String


        ComandoSQL = "Select * from TabellaDistintaBase where " & _
                     "IndiceArticoloComposto = " & Val(g_IndiceArticoloCompostoDaCuiCopiareComponenti)
        Comando.CommandText = ComandoSQL
        Comando.Connection = ConnessioneDB
        ' The reader stays open while Comando1 inserts on the same ConnessioneDB, so this relies
        ' on the OleDb provider allowing a second command during an open read.
        TrovatoRecord = Comando.ExecuteReader
        ' Finally closes the reader even when an insert throws; the exception still reaches the
        ' caller.
        Try

        If TrovatoRecord.HasRows = True Then

            Do While TrovatoRecord.Read = True

                ComandoSQL = "INSERT INTO TabellaDistintaBase (IndiceArticoloComposto, CodiceArticoloComposto, DescrizioneArticoloComposto, IndiceArticolo, CodiceArticolo, [DescrizioneArticolo], UMArticolo, QuantitaArticolo, PrezzoArticolo, Ordinamento, NascondiCodiceEDescrizioneKIT, Listino) "

                ComandoSQL += "VALUES ("

                ComandoSQL += "" & Val(Indice.Text) & ", " 'Indice articolo composto

                ComandoSQL += "'" & ConvertiInStringa(Codice.Text) & "', " 'CodiceArticoloComposto
                ' The length test runs on the raw text, but the cut applies to the cleaned,
                ' converted text. A 300-character description keeps its first 255 characters,
                ' while a 250-character one is used whole.
                If Len(Descrizione.Text) > 255 Then
                    ComandoSQL += "'" & Mid$(ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)), 1, 255) & "', " 'DescrizioneArticoloComposto
                Else
                    ComandoSQL += "'" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)) & "', " 'DescrizioneArticoloComposto
                End If
                ComandoSQL += "" & Val(TrovatoRecord.Item("IndiceArticolo")) & ", " 'Indice articolo

                ComandoSQL += "'" & ConvertiInStringa(TrovatoRecord.Item("CodiceArticolo")) & "', "
                ComandoSQL += "'" & ConvertiInStringa(TrovatoRecord.Item("DescrizioneArticolo")) & "', "
                ComandoSQL += "'" & ConvertiInStringa(TrovatoRecord.Item("UMArticolo")) & "', "
                ' Str keeps a period as the decimal separator for the copied quantity.
                ComandoSQL += "" & Str(TrovatoRecord.Item("QuantitaArticolo")) & ", "

                ' A null price is written as the literal NULL instead of being passed to Str.
                If IsDBNull(TrovatoRecord.Item("PrezzoArticolo")) = True Then
                    ComandoSQL += "NULL, "
                Else
                    ComandoSQL += "" & Str(TrovatoRecord.Item("PrezzoArticolo")) & ", "
                End If

                ' Both values are added unquoted, in their text form.
                ComandoSQL += "" & TrovatoRecord.Item("Ordinamento") & ", "
                ComandoSQL += "" & TrovatoRecord.Item("NascondiCodiceEDescrizioneKIT") & ", "

                ' A null Listino is stored as an empty string.
                If IsDBNull(TrovatoRecord.Item("Listino")) = False Then
                    ComandoSQL += "'" & ConvertiInStringa(TrovatoRecord.Item("Listino")) & "' "
                Else
                    ComandoSQL += "''"
                End If


                ComandoSQL += ")"

                Comando1.CommandText = ComandoSQL
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

            Loop

        End If

        Finally
        TrovatoRecord.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Asks VerificaModificato before discarding unsaved edits, and a False answer keeps the
    ''' current article. The two globals are reset so that component-copy state from an earlier
    ''' duplication does not carry over to the blank article.
    ''' </summary>
    Private Sub NuovoArticolo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NuovoArticolo.Click

        If Modificato = True Then

            Dim RispostaVerifica As Boolean = VerificaModificato()

            If RispostaVerifica = False Then Exit Sub

        End If

        PulisciCampi()

        g_DuplicaAncheComponentiArticoloComposto = False
        g_IndiceArticoloCompostoDaCuiCopiareComponenti = 0

        Modificato = False

        Codice.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds the VAT code list with a leading blank item, so that no code can be chosen. It also
    ''' clears the rate, because the selection is gone.
    ''' </summary>
    Public Sub CaricaComboCodiceIva()

        On Error Resume Next

        Dim Riga As Integer

        CodiceIva.Text = ""
        CodiceIva.Items.Clear()
        CodiceIva.Items.Add("")

        ValoreIva.Text = ""

        ' The scan stops at the first empty code, so codes after a gap, or past row 50, never
        ' appear.
        For Riga = 1 To 50

            If VCodiciIva(Riga, 1) <> "" Then
                CodiceIva.Items.Add((VCodiciIva(Riga, 1)))
            Else
                Exit For
            End If

        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills UM and UMCampoCalcolato from column 2 of VCodiciUM in the same order, each with a
    ''' leading blank, so the two lists hold identical items.
    ''' </summary>
    Public Sub CaricaUM()

        On Error Resume Next

        Dim Riga As Integer

        UM.Text = ""
        UM.Items.Clear()
        UM.Items.Add("")

        UMCampoCalcolato.Text = ""
        UMCampoCalcolato.Items.Clear()
        UMCampoCalcolato.Items.Add("")

        For Riga = 1 To 50

            If VCodiciUM(Riga, 2) <> "" Then
                UM.Items.Add((VCodiciUM(Riga, 2)))
                UMCampoCalcolato.Items.Add((VCodiciUM(Riga, 2)))
            Else
                Exit For
            End If

        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills Campo1 with the distinct non-empty Campo1 values already used in TabellaArticoli,
    ''' sorted. GROUP BY removes the duplicates.
    ''' </summary>
    Public Sub CaricaCampo1()

        ' Any error jumps to the reader cleanup, so a failed query leaves the list empty or partly
        ' filled instead of raising.
        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Campo1.Text = ""
        Campo1.Items.Clear()

        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then
            Do While TrovatoRecord.Read = True
                Campo1.Items.Add((TrovatoRecord.Item("Campo1")))
            Loop
        End If
' This label is reached both normally and on error. The Nothing check covers the case where
' ExecuteReader failed before the reader was assigned.
FineCaricamento:
        If TrovatoRecord IsNot Nothing Then TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, for Campo2.
    ''' </summary>
    Public Sub CaricaCampo2()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Campo2.Text = ""
        Campo2.Items.Clear()

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then
            Do While TrovatoRecord.Read = True
                Campo2.Items.Add((TrovatoRecord.Item("Campo2")))
            Loop
        End If
FineCaricamento:
        If TrovatoRecord IsNot Nothing Then TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, for Campo3.
    ''' </summary>
    Public Sub CaricaCampo3()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Campo3.Text = ""
        Campo3.Items.Clear()

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then
            Do While TrovatoRecord.Read = True
                Campo3.Items.Add((TrovatoRecord.Item("Campo3")))
            Loop
        End If
FineCaricamento:
        If TrovatoRecord IsNot Nothing Then TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, for Campo4.
    ''' </summary>
    Public Sub CaricaCampo4()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Campo4.Text = ""
        Campo4.Items.Clear()

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then
            Do While TrovatoRecord.Read = True
                Campo4.Items.Add((TrovatoRecord.Item("Campo4")))
            Loop
        End If
FineCaricamento:
        If TrovatoRecord IsNot Nothing Then TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, for Campo5.
    ''' </summary>
    Public Sub CaricaCampo5()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Campo5.Text = ""
        Campo5.Items.Clear()

        g_Comando = "Select Campo5 FROM TabellaArticoli WHERE Campo5 <> '' group by Campo5 order by Campo5 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then
            Do While TrovatoRecord.Read = True
                Campo5.Items.Add((TrovatoRecord.Item("Campo5")))
            Loop
        End If
FineCaricamento:
        If TrovatoRecord IsNot Nothing Then TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills three parallel lists with active suppliers sorted by name. Position N holds the same
    ''' supplier's name, index and code in each list, and position 0 is blank in all three, so the
    ''' lists must always be changed together.
    ''' </summary>
    Public Sub CaricaFornitori()

        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Fornitore.Text = ""
        Fornitore.Items.Clear()

        IndiceFornitore.Text = ""
        IndiceFornitore.Items.Clear()

        CodiceFornitore.Text = ""
        CodiceFornitore.Items.Clear()

        Fornitore.Items.Add("")
        IndiceFornitore.Items.Add("")
        CodiceFornitore.Items.Add("")

        g_Comando = "Select Indice, Codice, RagioneSociale FROM TabellaAnagrafiche WHERE Attiva = 1 and Fornitore = 1 ORDER BY RagioneSociale "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TrovatoRecord = Comando.ExecuteReader

        If TrovatoRecord.HasRows = True Then

            Do While TrovatoRecord.Read = True

                Fornitore.Items.Add((TrovatoRecord.Item("RagioneSociale")))
                IndiceFornitore.Items.Add((TrovatoRecord.Item("Indice")))
                CodiceFornitore.Items.Add((TrovatoRecord.Item("Codice")))

            Loop

        End If
        ' Under Resume Next, if ExecuteReader failed, the reader is Nothing, and the error from
        ' this Close is skipped.
        TrovatoRecord.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Finds the chosen code in column 1 of VCodiciIva, ignoring case, and shows its column-2 rate.
    ''' A blank choice or a code with no match leaves ValoreIva empty. CalcolaPrezzi then runs in
    ''' every case.
    ''' </summary>
    Private Sub CodiceIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CodiceIva.SelectedIndexChanged

        On Error Resume Next

        ValoreIva.Text = ""

        Dim Riga As Integer

        For Riga = 1 To 50

            If VCodiciIva(Riga, 1) <> "" Then

                If UCase((VCodiciIva(Riga, 1))) = UCase(ConvertiInStringa(CodiceIva.Text)) Then
                    ValoreIva.Text = (VCodiciIva(Riga, 2))
                    Exit For
                End If

            Else
                Exit For
            End If

        Next

        CalcolaPrezzi()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Val of Indice picks the mode, and non-numeric text also counts as 0. A new article keeps
    ''' Codice editable, labels the button Crea, disables features that need a saved record, and
    ''' lets Giacenza set the starting stock. A loaded article locks Codice and enables those
    ''' features, and its stock can change only through ModificaQuantitaManualmente.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Indice.TextChanged

        On Error Resume Next

        If Val(Indice.Text) = 0 Then

            Codice.ReadOnly = False
            Codice.BackColor = Descrizione.BackColor
            SalvaArticolo.Text = "Crea"
            CancellaArticolo.Enabled = False
            GroupBoxCodiciABarre.Enabled = False
            GroupBoxCodiciFatturaPA.Enabled = False
            GroupBoxFornitori.Enabled = False
            DuplicaArticolo.Enabled = False
            Movimenti.Enabled = False
            LabelSpostaArticolo.Visible = False
            GroupBoxLotti.Enabled = False
            PubblicaInAnnuncio.Enabled = False
            ' A new article has no attachment folder yet.
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
            ModificaQuantitaManualmente.Enabled = False

            Giacenza.Enabled = True
            Giacenza.BackColor = Color.White

        Else

            Codice.ReadOnly = True
            Codice.BackColor = Color.WhiteSmoke
            SalvaArticolo.Text = "Salva"
            CancellaArticolo.Enabled = True
            GroupBoxCodiciABarre.Enabled = True
            GroupBoxCodiciFatturaPA.Enabled = True
            GroupBoxFornitori.Enabled = True
            DuplicaArticolo.Enabled = True
            Movimenti.Enabled = True

            ' The move-article label appears only when several warehouses exist.
            If g_EsistenzaPiuMagazzini = True Then
                LabelSpostaArticolo.Visible = True
            End If

            If g_NessunDocumentoConGestioneLotti = False Then
                GroupBoxLotti.Enabled = True
            End If

            PubblicaInAnnuncio.Enabled = True
            ' Each saved article has its own attachment folder. Indice 57 gives
            ' PercorsoAllegati\Articoli\57.
            PercorsoAllegatiDocumento = PercorsoAllegati & "\Articoli\" & Val(Indice.Text)
            Allegati.Enabled = True

            ' Manual stock changes are offered only when the article moves stock.
            If NonMovimentaMagazzino.Checked = True Then
                ModificaQuantitaManualmente.Enabled = False
            Else
                ModificaQuantitaManualmente.Enabled = True
            End If


            Giacenza.Enabled = False
            Giacenza.BackColor = Color.WhiteSmoke

        End If

        ' The grids are refreshed in both modes, so they always follow the current Indice.
        AggiornaGrigliaCodiciABarre()
        AggiornaGrigliaCodiciFatturaPA()

        DimensionaGrigliaSerialiDisponibili()
        AggiornaGrigliaFornitori()
        AbilitaArticoloComposto()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' When Enter is pressed on a new article, the code is looked up first as an article code and
    ''' then as a barcode, and a match loads that article. On a loaded article, Enter only moves the
    ''' focus. Escape closes the form only when g_AperturaConInvio is set.
    ''' </summary>
    Private Sub Codice_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Codice.KeyPress

        Dim Codice As String
        Dim Tasto As Short
        Dim Verifica As Integer

        Tasto = Asc(e.KeyChar)

        If Tasto = Keys.Enter Then

            Codice = Me.Codice.Text

            If Val(Indice.Text) = 0 Then

                ' With WhereConIndice False, any article with this code counts as a match. "Carica
                ' indice" clears the fields and writes the found Indice.
                Dim Esistenza As Boolean = EsistenzaCodiceArticolo("Carica indice", False)

                If Esistenza = True Then

                    CaricaArticolo("Indice")

                Else

                    ' The barcode lookup runs only when the text is not an article code. It
                    ' matches a barcode equal to the text that belongs to an article with a
                    ' different code.
                    Esistenza = EsistenzaCodiceCodiceABarre("Carica indice")

                    If Esistenza = True Then
                        CaricaArticolo("Indice")
                    End If

                End If

            End If

            Descrizione.Focus()
            ' Puts the caret after the existing description text.
            Descrizione.SelectionStart = Len(Descrizione.Text)

        End If

        If Tasto = Keys.Escape And g_AperturaConInvio = True Then
            Me.Close()
        End If

        Verifica = Convert.ToInt32(e.KeyChar)
        ' Only the Enter character is marked handled, so it is kept out of the text box and every
        ' other key is typed normally.
        e.Handled = (Verifica = Keys.Enter)

    End Sub

    ''' <summary>
    ''' Only the Up and Down arrows pass, and KeyPress blocks every character, so a VAT code can
    ''' only be picked from the list.
    ''' </summary>
    Private Sub CodiceIva_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CodiceIva.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub CodiceIva_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CodiceIva.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Returns whether any article has the code typed in Codice, reading only the first match.
    ''' WhereConIndice skips the current Indice, so an article never counts as a duplicate of
    ''' itself. With "Carica indice", PulisciCampi runs before Indice is set, so the found index is
    ''' written last.
    ''' </summary>
    Function EsistenzaCodiceArticolo(ByVal CosaFare As String, ByVal WhereConIndice As Boolean) As Boolean

        Dim Esistenza As Boolean
        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Esistenza = False

        If WhereConIndice = True Then
            g_Comando = "Select Indice FROM TabellaArticoli where Codice = '" & ConvertiInStringa(Codice.Text) & "' and indice <> " & Val(Indice.Text) & ""
        Else
            g_Comando = "Select Indice FROM TabellaArticoli where Codice = '" & ConvertiInStringa(Codice.Text) & "'"
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        TrovatoRecord = Comando.ExecuteReader
        If TrovatoRecord.HasRows = True Then

            TrovatoRecord.Read()

            Esistenza = True

            If CosaFare = "Carica indice" Then
                PulisciCampi()
                Indice.Text = TrovatoRecord.Item("Indice")
            End If

        End If
        TrovatoRecord.Close()

        Return Esistenza

    End Function

    ''' <summary>
    ''' Returns whether the typed text is a barcode of an article with a different code, using the
    ''' first matching row. Unlike EsistenzaCodiceArticolo, it sets Indice without calling
    ''' PulisciCampi first.
    ''' </summary>
    Function EsistenzaCodiceCodiceABarre(ByVal CosaFare As String) As Boolean

        Dim Esistenza As Boolean
        Dim Comando As New OleDb.OleDbCommand
        Dim TrovatoRecord As OleDb.OleDbDataReader

        Esistenza = False

        g_Comando = "Select IndiceArticoloAssociatoOK FROM TabellaCodiciABarre where CodiceABarre = '" & ConvertiInStringa(Codice.Text) & "' and CodiceArticoloAssociato <> '" & ConvertiInStringa(Codice.Text) & "' "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        TrovatoRecord = Comando.ExecuteReader
        If TrovatoRecord.HasRows = True Then

            TrovatoRecord.Read()

            Esistenza = True

            If CosaFare = "Carica indice" Then
                Indice.Text = TrovatoRecord.Item("IndiceArticoloAssociatoOK")
            End If

        End If

        TrovatoRecord.Close()

        Return Esistenza

    End Function

#End Region

End Class
