' Saves the article card shown on the form into TabellaArticoli when the save button is clicked.
' The handler first runs a chain of checks, and any one of them can stop the save with a message.
' It then normalises some text boxes, decides between UPDATE and INSERT by looking up the row
' whose Indice matches the form, builds that SQL statement field by field and runs it on the
' shared ConnessioneDB connection. After the write it stores the picture, the per-warehouse rows,
' optional bill-of-materials components and the initial stock, writes a log entry, and reloads the
' article by its Indice so the form shows what was stored. NoAggiornaActivate stays True for the
' whole run and is reset on every exit path.
Imports System.Data.OleDb

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here. The checks run before anything on the form is changed, and the text-box
    ''' normalisation runs before the SQL is built. After an INSERT, the new Indice is written back
    ''' to the form before the final reload by Indice.
    ''' </summary>
    Private Sub SalvaArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalvaArticolo.Click

        ' MyCommand is used for up to three statements: the existence lookup, the UPDATE or
        ' INSERT, and, for new articles, the identity query. Each time its CommandText and
        ' Connection are set again.
        Dim MyCommand As OleDbCommand = New OleDbCommand
        Dim MyReader As OleDbDataReader

        ' NoAggiornaActivate is raised for the whole save. Every early Exit Sub below sets it back
        ' to False, and so does the normal end, so any new exit path added here must reset it too.
        NoAggiornaActivate = True

        ' ControllaCampi runs first; when it returns False nothing has been changed yet, so the
        ' handler only clears the flag and leaves.
        If ControllaCampi() = False Then

            NoAggiornaActivate = False

            Exit Sub

        End If

        ' A code already used by a dicitura is rejected before any of the article checks run.
        If EsistenzaCodiceDicitura(Codice.Text) = True Then

            MsgBox("Attenzione esiste già una dicitura con questo codice: """ & Codice.Text & """." & vbCr & "Impossibile memorizzare!", vbCritical)

            NoAggiornaActivate = False

            Exit Sub

        End If

        'la prima condizione serve per verificare se l'articolo esiste già in archivio
        'la seconda verifica se l'operazione sia di creazione o di modifica dell'articolo. 
        If EsistenzaCodiceArticolo("Non caricare indice", True) = True Then

            ' The save is abandoned either way; answering Yes only loads the existing article into
            ' this form by code through CaricaArticolo("Codice").
            MsgBox("Attenzione esiste già un articolo in magazzino con questo codice: """ & Codice.Text & """. Impossibile memorizzare!", vbCritical)

            If MsgBox("Caricare l'articolo con codice: """ & Codice.Text & """?", vbYesNo + vbQuestion) = vbYes Then
                CaricaArticolo("Codice")
            End If

            NoAggiornaActivate = False

            Exit Sub

        End If

        ' The barcode lookup is called with the same "Non caricare indice" argument as the code
        ' lookup, and a match stops the save before any write.
        If EsistenzaCodiceCodiceABarre("Non caricare indice") = True Then

            MsgBox("Attenzione esiste già un articolo in magazzino con questo codice a barre: """ & Codice.Text & """. Impossibile memorizzare!", vbCritical)

            NoAggiornaActivate = False

            Exit Sub

        End If

        'Verifico se è possibile modificare il codice all'articolo
        If ModificatoCodiceArticoloConMovimenti() = True Then

            MsgBox("Attenzione, non è possibile modificare il codice all'articolo in quanto esistono già dei movimenti ad esso associati!", vbCritical)

            NoAggiornaActivate = False

            Exit Sub

        End If

        'Verifico se è possibile modificare il codice all'articolo, con articoli che fanno parte di una distinta base.
        If ModificatoCodiceArticoloConEsistenzaInDistintaBase() = True Then

            MsgBox("Attenzione, non è possibile modificare il codice all'articolo in quanto questo articolo fa parte di una distinta base!", vbCritical)

            NoAggiornaActivate = False

            Exit Sub

        End If

        ' The comparison goes through UCase on both sides, so a code that differs from either
        ' reserved row code only in letter case is still refused.
        If UCase(Codice.Text) = UCase(g_CodiceRigaRivalsaINPS) Or UCase(Codice.Text) = UCase(g_CodiceRigaContributoCassaPrevidenziale) Then

            MsgBox("Attenzione, codice articolo non valido!", vbCritical)

            NoAggiornaActivate = False

            Exit Sub

        End If

        ' Only changes to an existing item ask for confirmation, and only when
        ' NoMSGConfermaOperazione is False.
        If Not Val(Indice.Text) = 0 Then

            If NoMSGConfermaOperazione = False Then

                If MsgBox("Attenzione salvare le modifiche apportate all'articolo selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then

                    NoAggiornaActivate = False

                    Exit Sub

                End If

            End If

        End If

        ' Throughout this handler, Val(Indice.Text) = 0 marks a new article. Val returns 0 for an
        ' empty or non-numeric box, so a blank Indice counts as creation.
        If Val(Indice.Text) = 0 Then

            'Rimuovo eventuali spazi nel codice articolo, di seguito al codice digitato
            Codice.Text = Trim(Codice.Text)

        End If

        ' For a new article with an empty warehouse grid, one row is prepared for each filled
        ' VMagazzini slot from 1 to 99; slots whose first column is empty are skipped. Column 1
        ' gets the article code and columns 2 and 3 get the slot's two VMagazzini values. Columns
        ' 0 and 4 start empty, and column 5 is 1 or 0 from InTuttiIMagazzini. For example, if only
        ' slots 1 and 3 are filled, the grid gets two rows. The grid is filled before the write so
        ' these rows already exist when the warehouse step runs after it.
        If Val(Indice.Text) = 0 And GrigliaMagazzini.RowCount = 0 Then

            For K = 1 To 99 'I magazzini sono 99.

                If Not VMagazzini(K, 1) = "" Then

                    GrigliaMagazzini.Rows.Add()
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(0).Value = ""
                    ' Codice has already been trimmed above, so the grid carries the same code
                    ' that the INSERT stores.
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(1).Value = Codice.Text
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(2).Value = VMagazzini(K, 1)
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(3).Value = VMagazzini(K, 2)
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(4).Value = ""
                    If InTuttiIMagazzini.Checked = True Then
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(5).Value = 1
                    Else
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(5).Value = 0
                    End If

                End If

            Next

        End If

        ' For an existing article, ticking InTuttiIMagazzini forces column 5 to 1 on every grid
        ' row. When the box is unticked, each row keeps its column 5 value, so turning the option
        ' off does not clear rows already set to 1.
        If Val(Indice.Text) > 0 Then

            If InTuttiIMagazzini.Checked = True Then

                'Viene creato un evento per la selezione del mesissimo articolo per ogni magazzino attivo.
                For C = 0 To GrigliaMagazzini.RowCount - 1

                    GrigliaMagazzini.Rows(C).Cells(5).Value = 1

                Next

            End If

        End If

        ' Descrizione is cleaned in the box itself, so the SQL, the log message and the reload all
        ' see the cleaned text. The SQL builders below still pass it through
        ' PulisciStringaDaCaratteriSpeciali once more.
        Descrizione.Text = PulisciStringaDaCaratteriSpeciali(Descrizione.Text)

        ' Before the SQL is built, each Sconto1 box is recomputed from its free-text companion by
        ' CalcolaValorePercentualeDaTesto, so the numeric columns follow the text ones.
        ' Sconto2Acquisto and the Sconto2Vendita boxes are not derived here and are saved as
        ' typed.
        Sconto1Acquisto.Text = CalcolaValorePercentualeDaTesto(ScontoAcquistoTEXT.Text)
        Sconto1Vendita1.Text = CalcolaValorePercentualeDaTesto(ScontoVendita1TEXT.Text)
        Sconto1Vendita2.Text = CalcolaValorePercentualeDaTesto(ScontoVendita2TEXT.Text)
        Sconto1Vendita3.Text = CalcolaValorePercentualeDaTesto(ScontoVendita3TEXT.Text)
        Sconto1Vendita4.Text = CalcolaValorePercentualeDaTesto(ScontoVendita4TEXT.Text)
        Sconto1Vendita5.Text = CalcolaValorePercentualeDaTesto(ScontoVendita5TEXT.Text)

        ' In cloud mode the semaphore turns red and BackgroundWorker1 starts before the database
        ' work. The end of the handler turns it green and sets
        ' g_ChiudiFormComunicazioneDatabaseWeb, so these two places must stay paired.
        If g_ArchivioinCloud = True Then
            Semaforo("Rosso")
            BackgroundWorker1.RunWorkerAsync()
        End If

        ' The wait cursor is set only after every check has passed, so the aborting branches above
        ' never need to restore it.
        Me.Cursor = Cursors.WaitCursor

        ' Both outcome flags are cleared here and exactly one is set while the statement is built;
        ' everything after the write branches on ArticoloCreato.
        ArticoloCreato = False
        ArticoloModificato = False

        'Identifica se esiste un articolo all'interno della tabella con l'indice trovato, in caso non fosse trovato effettuerà un aggiornamento dei dati modificati
        'andando a aggiungere un nuovo articolo.
        g_Comando = "Select Indice FROM TabellaArticoli where " & _
        "indice = " & Val(Indice.Text) & " "

        ' This lookup by Val(Indice.Text) decides the branch. If Indice is 0, or no row with that
        ' index exists, the reader has no rows and an INSERT is built; otherwise the matching row
        ' is updated.
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB

        ' The reader stays open while the statement text is assembled and is closed only just
        ' before the command runs again on the same connection.
        MyReader = MyCommand.ExecuteReader

        If MyReader.HasRows = True Then

            ' CalcolaPrezzi runs before any price box is read, so the values concatenated below
            ' are whatever it leaves in those boxes; the INSERT branch calls it at the same point.
            CalcolaPrezzi()

            ' The SET list follows the same column order as the INSERT column list, and every item
            ' ends with a comma except ScontoVendita5TEXT, which must stay last before WHERE.
            ' Numbers are formatted with Str, which always uses a dot as decimal separator and
            ' puts a leading space before non-negative values. For example, 12.5 is written as "
            ' 12.5" whatever the regional settings are.
            g_Comando = "UPDATE TabellaArticoli SET "
            g_Comando = g_Comando & "Codice = '" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "Descrizione = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)) & "', "
            g_Comando = g_Comando & "UM = '" & ConvertiInStringa(UM.Text) & "', "
            g_Comando = g_Comando & "CodiceIva = '" & ConvertiInStringa(CodiceIva.Text) & "', "
            ' ValoreIva becomes NULL only when its box is empty; a typed 0 is stored as 0, unlike
            ' the price fields below.
            If ValoreIva.Text = "" Then
                g_Comando = g_Comando & "ValoreIva = null, "
            Else
                g_Comando = g_Comando & "ValoreIva = " & Str(ConvertiInNumero(ValoreIva.Text)) & ", "
            End If
            g_Comando = g_Comando & "[Note] = '" & ConvertiInStringa(Note.Text) & "', "
            ' Prices, discounts, minimum stock and reorder quantity all follow one rule: a value
            ' that converts to 0 is stored as NULL, and any other value is stored as a number.
            If ConvertiInNumero(PrezzoAcquisto.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoAcquisto = null, "
            Else
                g_Comando = g_Comando & "PrezzoAcquisto = " & Str(ConvertiInNumero(PrezzoAcquisto.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita1.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita1 = null, "
            Else
                g_Comando = g_Comando & "PrezzoVendita1 = " & Str(ConvertiInNumero(PrezzoVendita1.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita2.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita2 = null, "
            Else
                g_Comando = g_Comando & "PrezzoVendita2 = " & Str(ConvertiInNumero(PrezzoVendita2.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita3.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita3 = null, "
            Else
                g_Comando = g_Comando & "PrezzoVendita3 = " & Str(ConvertiInNumero(PrezzoVendita3.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita4.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita4 = null, "
            Else
                g_Comando = g_Comando & "PrezzoVendita4 = " & Str(ConvertiInNumero(PrezzoVendita4.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita5.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita5 = null, "
            Else
                g_Comando = g_Comando & "PrezzoVendita5 = " & Str(ConvertiInNumero(PrezzoVendita5.Text)) & ", "
            End If
            g_Comando = g_Comando & "Campo1 = '" & ConvertiInStringa(Campo1.Text) & "', "
            g_Comando = g_Comando & "Campo2 = '" & ConvertiInStringa(Campo2.Text) & "', "
            g_Comando = g_Comando & "Campo3 = '" & ConvertiInStringa(Campo3.Text) & "', "
            g_Comando = g_Comando & "Campo4 = '" & ConvertiInStringa(Campo4.Text) & "', "
            ' The five markups have no NULL case, so a zero markup is written as 0.
            g_Comando = g_Comando & "RicaricoVendita1 = " & Str(ConvertiInNumero(RicaricoVendita1.Text)) & ", "
            g_Comando = g_Comando & "RicaricoVendita2 = " & Str(ConvertiInNumero(RicaricoVendita2.Text)) & ", "
            g_Comando = g_Comando & "RicaricoVendita3 = " & Str(ConvertiInNumero(RicaricoVendita3.Text)) & ", "
            g_Comando = g_Comando & "RicaricoVendita4 = " & Str(ConvertiInNumero(RicaricoVendita4.Text)) & ", "
            g_Comando = g_Comando & "RicaricoVendita5 = " & Str(ConvertiInNumero(RicaricoVendita5.Text)) & ", "
            If ConvertiInNumero(Sconto1Acquisto.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Acquisto = null, "
            Else
                g_Comando = g_Comando & "Sconto1Acquisto = " & Str(ConvertiInNumero(Sconto1Acquisto.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Acquisto.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Acquisto = null, "
            Else
                g_Comando = g_Comando & "Sconto2Acquisto = " & Str(ConvertiInNumero(Sconto2Acquisto.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita1.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Vendita1 = null, "
            Else
                g_Comando = g_Comando & "Sconto1Vendita1 = " & Str(ConvertiInNumero(Sconto1Vendita1.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita2.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Vendita2 = null, "
            Else
                g_Comando = g_Comando & "Sconto1Vendita2 = " & Str(ConvertiInNumero(Sconto1Vendita2.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita3.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Vendita3 = null, "
            Else
                g_Comando = g_Comando & "Sconto1Vendita3 = " & Str(ConvertiInNumero(Sconto1Vendita3.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita4.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Vendita4 = null, "
            Else
                g_Comando = g_Comando & "Sconto1Vendita4 = " & Str(ConvertiInNumero(Sconto1Vendita4.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita5.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Vendita5 = null, "
            Else
                g_Comando = g_Comando & "Sconto1Vendita5 = " & Str(ConvertiInNumero(Sconto1Vendita5.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita1.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Vendita1 = null, "
            Else
                g_Comando = g_Comando & "Sconto2Vendita1 = " & Str(ConvertiInNumero(Sconto2Vendita1.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita2.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Vendita2 = null, "
            Else
                g_Comando = g_Comando & "Sconto2Vendita2 = " & Str(ConvertiInNumero(Sconto2Vendita2.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita3.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Vendita3 = null, "
            Else
                g_Comando = g_Comando & "Sconto2Vendita3 = " & Str(ConvertiInNumero(Sconto2Vendita3.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita4.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Vendita4 = null, "
            Else
                g_Comando = g_Comando & "Sconto2Vendita4 = " & Str(ConvertiInNumero(Sconto2Vendita4.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita5.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Vendita5 = null, "
            Else
                g_Comando = g_Comando & "Sconto2Vendita5 = " & Str(ConvertiInNumero(Sconto2Vendita5.Text)) & ", "
            End If
            ' CheckState.GetHashCode yields the enum's underlying value, so Unchecked, Checked and
            ' Indeterminate are stored as 0, 1 and 2.
            g_Comando = g_Comando & "ArticoloAttivo = " & CStr(ArticoloAttivo.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "NonMovimentaMagazzino = " & CStr(NonMovimentaMagazzino.CheckState.GetHashCode) & ", "
            ' When the net price is set but the VAT-inclusive one is 0, the gross price is derived
            ' as net + net / 100 × rate, with the rate coming from TrovaValoreCodiceIva for the
            ' chosen CodiceIva. For example, net 100 with rate 22 gives 100 + 1 × 22 = 122.
            ' Otherwise the typed gross value is kept, and a gross value of 0 becomes NULL. The
            ' same rule is repeated for each of the five selling prices.
            If Not ConvertiInNumero(PrezzoAcquisto.Text) = 0 And ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = " & Str(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = " & Str(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita1.Text) = 0 And ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita1IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita1.Text) + (ConvertiInNumero(PrezzoVendita1.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoVendita1IvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoVendita1IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita1IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita2.Text) = 0 And ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita2IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita2.Text) + (ConvertiInNumero(PrezzoVendita2.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoVendita2IvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoVendita2IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita2IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita3.Text) = 0 And ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita3IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita3.Text) + (ConvertiInNumero(PrezzoVendita3.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoVendita3IvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoVendita3IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita3IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita4.Text) = 0 And ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita4IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita4.Text) + (ConvertiInNumero(PrezzoVendita4.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoVendita4IvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoVendita4IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita4IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita5.Text) = 0 And ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoVendita5IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita5.Text) + (ConvertiInNumero(PrezzoVendita5.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "PrezzoVendita5IvaInclusa = null, "
                Else
                    g_Comando = g_Comando & "PrezzoVendita5IvaInclusa = " & Str(ConvertiInNumero(PrezzoVendita5IvaInclusa.Text)) & ", "
                End If
            End If
            If ConvertiInNumero(ScortaMinima.Text) = 0 Then
                g_Comando = g_Comando & "ScortaMinima = null, "
            Else
                g_Comando = g_Comando & "ScortaMinima = " & Str(ConvertiInNumero(ScortaMinima.Text)) & ", "
            End If
            If ConvertiInNumero(QuantitaRiordino.Text) = 0 Then
                g_Comando = g_Comando & "QuantitaRiordino = null, "
            Else
                g_Comando = g_Comando & "QuantitaRiordino = " & Str(ConvertiInNumero(QuantitaRiordino.Text)) & ", "
            End If
            ' Tipologia comes from three option buttons checked in order; any state with neither
            ' Articolo nor ArticoloCompostoKit checked is saved as ArticoloCompostoProduzione.
            If Articolo.Checked = True Then
                g_Comando = g_Comando & "Tipologia = 'Articolo', "
            Else
                If ArticoloCompostoKit.Checked = True Then
                    g_Comando = g_Comando & "Tipologia = 'ArticoloCompostoKit', "
                Else
                    g_Comando = g_Comando & "Tipologia = 'ArticoloCompostoProduzione', "
                End If
            End If
            ' The result of ConvertiTrueFalse is inserted without quotes, so it must be a literal
            ' the database accepts for these flag columns.
            g_Comando = g_Comando & "PredefinitoAcquisto = " & ConvertiTrueFalse(PredefinitoAcquisto.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoAcquistoIvato = " & ConvertiTrueFalse(PredefinitoAcquistoIvato.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita1 = " & ConvertiTrueFalse(PredefinitoVendita1.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita1Ivato = " & ConvertiTrueFalse(PredefinitoVendita1Ivato.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita2 = " & ConvertiTrueFalse(PredefinitoVendita2.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita2Ivato = " & ConvertiTrueFalse(PredefinitoVendita2Ivato.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita3 = " & ConvertiTrueFalse(PredefinitoVendita3.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita3Ivato = " & ConvertiTrueFalse(PredefinitoVendita3Ivato.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita4 = " & ConvertiTrueFalse(PredefinitoVendita4.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita4Ivato = " & ConvertiTrueFalse(PredefinitoVendita4Ivato.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita5 = " & ConvertiTrueFalse(PredefinitoVendita5.Checked) & ", "
            g_Comando = g_Comando & "PredefinitoVendita5Ivato = " & ConvertiTrueFalse(PredefinitoVendita5Ivato.Checked) & ", "
            ' Descrizione255 holds at most the first 255 characters. The length test is done on
            ' the box text, and the cut is done before the string is converted.
            If Len(Descrizione.Text) > 255 Then
                g_Comando = g_Comando & "Descrizione255 = '" & ConvertiInStringa(Mid(PulisciStringaDaCaratteriSpeciali(Descrizione.Text), 1, 255)) & "', "
            Else
                g_Comando = g_Comando & "Descrizione255 = '" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)) & "', "
            End If
            g_Comando = g_Comando & "AggiornaSoloPrezzoFornitore = " & CStr(AggiornaSoloPrezzoFornitore.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "InTuttiIMagazzini = " & CStr(InTuttiIMagazzini.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "EscludiDaStampaListino = " & CStr(EscludiDaStampaListino.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "Campo5 = '" & ConvertiInStringa(Campo5.Text) & "', "
            g_Comando = g_Comando & "UMCampoCalcolato = '" & ConvertiInStringa(UMCampoCalcolato.Text) & "', "
            g_Comando = g_Comando & "ValoreCampoCalcolato = " & Str(ConvertiInNumero(ValoreCampoCalcolato.Text)) & ", "
            ' DicituraAggiuntivaCampoCalcolato is the only free-text field trimmed before it is
            ' stored; the other text fields keep their spaces.
            g_Comando = g_Comando & "DicituraAggiuntivaCampoCalcolato = '" & Trim(ConvertiInStringa(DicituraAggiuntivaCampoCalcolato.Text)) & "', "
            g_Comando = g_Comando & "ScontoAcquistoTEXT = '" & ConvertiInStringa(ScontoAcquistoTEXT.Text) & "', "
            g_Comando = g_Comando & "ScontoVendita1TEXT = '" & ConvertiInStringa(ScontoVendita1TEXT.Text) & "', "
            g_Comando = g_Comando & "ScontoVendita2TEXT = '" & ConvertiInStringa(ScontoVendita2TEXT.Text) & "', "
            g_Comando = g_Comando & "ScontoVendita3TEXT = '" & ConvertiInStringa(ScontoVendita3TEXT.Text) & "', "
            g_Comando = g_Comando & "ScontoVendita4TEXT = '" & ConvertiInStringa(ScontoVendita4TEXT.Text) & "', "
            g_Comando = g_Comando & "ScontoVendita5TEXT = '" & ConvertiInStringa(ScontoVendita5TEXT.Text) & "' "
            ' Val(Indice.Text) here is the same value used in the lookup, so the UPDATE targets
            ' exactly the row found above.
            g_Comando = g_Comando & "WHERE indice = " & Val(Indice.Text) & " "

            ' ArticoloModificato is only set here; nothing later in this handler reads it.
            ArticoloModificato = True

        Else

            ' Same CalcolaPrezzi step as in the UPDATE branch, taken before any price box is read.
            CalcolaPrezzi()

            ' Values are matched to columns by position, so the column list and the VALUES part
            ' must keep the same count and order. A column added here needs its value appended at
            ' the same place below, and its own item in the UPDATE's SET list.
            g_Comando = "INSERT INTO " & _
            "TabellaArticoli (Codice, Descrizione, UM, CodiceIva, ValoreIva, [Note], PrezzoAcquisto, " & _
            "PrezzoVendita1, PrezzoVendita2, PrezzoVendita3, PrezzoVendita4, PrezzoVendita5, " & _
            "Campo1, Campo2, Campo3, Campo4, RicaricoVendita1, RicaricoVendita2, RicaricoVendita3, " & _
            "RicaricoVendita4, RicaricoVendita5, Sconto1Acquisto, Sconto2Acquisto, " & _
            "Sconto1Vendita1, Sconto1Vendita2, Sconto1Vendita3, Sconto1Vendita4, Sconto1Vendita5, " & _
            "Sconto2Vendita1, Sconto2Vendita2, Sconto2Vendita3, Sconto2Vendita4, " & _
            "Sconto2Vendita5, ArticoloAttivo, NonMovimentaMagazzino, PrezzoAcquistoIvaInclusa, " & _
            "PrezzoVendita1IvaInclusa, PrezzoVendita2IvaInclusa, PrezzoVendita3IvaInclusa, " & _
            "PrezzoVendita4IvaInclusa, PrezzoVendita5IvaInclusa, ScortaMinima, QuantitaRiordino, " & _
            "Tipologia, PredefinitoAcquisto, PredefinitoAcquistoIvato, PredefinitoVendita1, " & _
            "PredefinitoVendita1Ivato, PredefinitoVendita2, " & _
            "PredefinitoVendita2Ivato, PredefinitoVendita3, PredefinitoVendita3Ivato, " & _
            "PredefinitoVendita4, PredefinitoVendita4Ivato, PredefinitoVendita5, " & _
            "PredefinitoVendita5Ivato, Descrizione255, AggiornaSoloPrezzoFornitore, " & _
            "InTuttiIMagazzini, EscludiDaStampaListino, Campo5, UMCampoCalcolato, ValoreCampoCalcolato, " & _
            "DicituraAggiuntivaCampoCalcolato, ScontoAcquistoTEXT, ScontoVendita1TEXT, " & _
            "ScontoVendita2TEXT, ScontoVendita3TEXT, ScontoVendita4TEXT, ScontoVendita5TEXT)"

            g_Comando = g_Comando & "VALUES ("

            ' Codice, already trimmed in the box earlier, is trimmed once more inside the value.
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(Codice.Text)) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(UM.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceIva.Text) & "',"
            ' Same ValoreIva rule as in the UPDATE: NULL only when the box is empty, so 0 stays 0.
            ' Unlike the other values, the non-empty case is followed by a comma with no space,
            ' which the SQL does not need.
            If ValoreIva.Text = "" Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(ValoreIva.Text)) & ","
            End If
            g_Comando = g_Comando & "'" & ConvertiInStringa(Note.Text) & "',"
            If ConvertiInNumero(PrezzoAcquisto.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoAcquisto.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita1.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita1.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita2.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita2.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita3.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita3.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita4.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita4.Text)) & ", "
            End If
            If ConvertiInNumero(PrezzoVendita5.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita5.Text)) & ", "
            End If
            g_Comando = g_Comando & "'" & ConvertiInStringa(Campo1.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Campo2.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Campo3.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Campo4.Text) & "',"
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(RicaricoVendita1.Text)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(RicaricoVendita2.Text)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(RicaricoVendita3.Text)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(RicaricoVendita4.Text)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(RicaricoVendita5.Text)) & ","
            If ConvertiInNumero(Sconto1Acquisto.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Acquisto.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Acquisto.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Acquisto.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita1.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Vendita1.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita2.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Vendita2.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita3.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Vendita3.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita4.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Vendita4.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto1Vendita5.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Vendita5.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita1.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Vendita1.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita2.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Vendita2.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita3.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Vendita3.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita4.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Vendita4.Text)) & ", "
            End If
            If ConvertiInNumero(Sconto2Vendita5.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Vendita5.Text)) & ", "
            End If
            g_Comando = g_Comando & "" & CStr(ArticoloAttivo.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "" & CStr(NonMovimentaMagazzino.CheckState.GetHashCode) & ", "
            ' Same derived gross-price rule as in the UPDATE branch, repeated for the purchase
            ' price and each of the five selling prices.
            If Not ConvertiInNumero(PrezzoAcquisto.Text) = 0 And ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita1.Text) = 0 And ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita1.Text) + (ConvertiInNumero(PrezzoVendita1.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita1IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita2.Text) = 0 And ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita2.Text) + (ConvertiInNumero(PrezzoVendita2.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita2IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita3.Text) = 0 And ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita3.Text) + (ConvertiInNumero(PrezzoVendita3.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita3IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita4.Text) = 0 And ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita4.Text) + (ConvertiInNumero(PrezzoVendita4.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita4IvaInclusa.Text)) & ", "
                End If
            End If
            If Not ConvertiInNumero(PrezzoVendita5.Text) = 0 And ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) = 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita5.Text) + (ConvertiInNumero(PrezzoVendita5.Text) / 100) * TrovaValoreCodiceIva(CodiceIva.Text)) & ", "
            Else
                If ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) = 0 Then
                    g_Comando = g_Comando & "null, "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoVendita5IvaInclusa.Text)) & ", "
                End If
            End If
            If ConvertiInNumero(ScortaMinima.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(ScortaMinima.Text)) & ", "
            End If
            If ConvertiInNumero(QuantitaRiordino.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(QuantitaRiordino.Text)) & ", "
            End If
            If Articolo.Checked = True Then
                g_Comando = g_Comando & "'Articolo', "
            Else
                If ArticoloCompostoKit.Checked = True Then
                    g_Comando = g_Comando & "'ArticoloCompostoKit', "
                Else
                    g_Comando = g_Comando & "'ArticoloCompostoProduzione', "
                End If
            End If
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoAcquisto.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoAcquistoIvato.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita1.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita1Ivato.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita2.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita2Ivato.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita3.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita3Ivato.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita4.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita4Ivato.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita5.Checked) & ", "
            g_Comando = g_Comando & "" & ConvertiTrueFalse(PredefinitoVendita5Ivato.Checked) & ", "
            ' Same 255-character cut for Descrizione255 as in the UPDATE branch, so both paths
            ' store identical values.
            If Len(Descrizione.Text) > 255 Then
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(PulisciStringaDaCaratteriSpeciali(Descrizione.Text), 1, 255)) & "', "
            Else
                g_Comando = g_Comando & "'" & ConvertiInStringa(PulisciStringaDaCaratteriSpeciali(Descrizione.Text)) & "', "
            End If
            g_Comando = g_Comando & "" & CStr(AggiornaSoloPrezzoFornitore.CheckState.GetHashCode) & ","
            g_Comando = g_Comando & "" & CStr(InTuttiIMagazzini.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "" & CStr(EscludiDaStampaListino.CheckState.GetHashCode) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Campo5.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(UMCampoCalcolato.Text) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(ValoreCampoCalcolato.Text)) & ", "
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(DicituraAggiuntivaCampoCalcolato.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoAcquistoTEXT.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoVendita1TEXT.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoVendita2TEXT.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoVendita3TEXT.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoVendita4TEXT.Text) & "', "
            ' ScontoVendita5TEXT is the last value, so it has no trailing comma before the closing
            ' parenthesis added next.
            g_Comando = g_Comando & "'" & ConvertiInStringa(ScontoVendita5TEXT.Text) & "' "

            g_Comando = g_Comando & ")"

            ArticoloCreato = True

        End If

        ' The lookup reader is closed here, before MyCommand runs the write on the same
        ' connection.
        MyReader.Close()

        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB

        ' One statement, either the UPDATE or the INSERT, is executed. The steps that follow
        ' (picture, warehouses, stock, log) run as separate operations.
        MyCommand.ExecuteNonQuery()

        MyCommand.Dispose()

        If ArticoloCreato = True Then

            ' The new row's Indice is the identity value generated by the INSERT on this
            ' connection, read just after it.
            g_Comando = "Select @@IDENTITY AS Indice"

            MyCommand.CommandText = g_Comando
            MyCommand.Connection = ConnessioneDB

            MyReader = MyCommand.ExecuteReader

            ' VarRegistrazione keeps its default 0 if the identity query returns no row, and in
            ' that case the Indice box is left as it was.
            Dim VarRegistrazione As Integer

            If MyReader.HasRows = True Then

                MyReader.Read()

                VarRegistrazione = MyReader.Item("Indice")

                ' Writing the new index into Indice.Text makes the form refer to the stored row,
                ' so the reload by "Indice" at the end finds it and a later save takes the UPDATE
                ' path.
                Indice.Text = MyReader.Item("Indice")

            End If

            MyReader.Close()

            ' The picture is saved under the new identity for a created article, and under the
            ' form's Indice for a modified one.
            SalvaImmagine(VarRegistrazione)

        Else

            SalvaImmagine(Val(Indice.Text))

        End If

        ' A new article has its prefilled grid associated as a new article. An existing article
        ' with no grid rows gets the same prefill and is associated the same way. Otherwise the
        ' edited grid is saved through SalvaSituazioneMagazzini.
        If ArticoloCreato = True Then

            AssociaMagazziniANuovoArticolo()

        Else

            'Esecuzioni effettuate qualora l'articolo non avesse una situazione per magazzino.
            If GrigliaMagazzini.RowCount = 0 Then

                ' This is the same prefill used for new articles. The code placed in column 1 is
                ' the box as typed, because the earlier trim applies only to new articles.
                For K = 1 To 99 'I magazzini sono 99.

                    If Not VMagazzini(K, 1) = "" Then

                        GrigliaMagazzini.Rows.Add()
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(0).Value = ""
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(1).Value = Codice.Text
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(2).Value = VMagazzini(K, 1)
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(3).Value = VMagazzini(K, 2)
                        GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(4).Value = ""
                        If InTuttiIMagazzini.Checked = True Then
                            GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(5).Value = 1
                        Else
                            GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(5).Value = 0
                        End If

                    End If

                Next

                AssociaMagazziniANuovoArticolo()

            Else

                SalvaSituazioneMagazzini()

            End If

        End If

        ' Components are copied into the bill of materials only when duplication is requested and
        ' a source composite index above 0 is set. Both are globals that this handler reads but
        ' never sets.
        If g_DuplicaAncheComponentiArticoloComposto = True And g_IndiceArticoloCompostoDaCuiCopiareComponenti > 0 Then

            InserisciArticoliAssociatiInDistintaBase()

        End If

        ' Only edits of a plain article, with the Articolo option checked, call
        ' AggiornaPrezzoArticoloComposto with its code; new articles and composite types skip it.
        If ArticoloCreato = False And Articolo.Checked = True Then
            AggiornaPrezzoArticoloComposto(Codice.Text)
        End If

        'Indico di aggiornare la lista dei sotto scorta.
        If F_PrimoAvvio.PanelInfo.TabPages.Contains(F_PrimoAvvio.TabPageSottoscorta) = True Then
            ' The refresh flag is raised only when F_PrimoAvvio currently contains the under-stock
            ' tab.
            AggiornareContenutiGroupBoxInfoAvvio = True
        End If

        ' Initial stock is posted only for a new article whose Giacenza is nonzero, and this runs
        ' after the INSERT and the identity read have filled Indice.
        If ArticoloCreato = True And Not ConvertiInNumero(Giacenza.Text) = 0 Then

            'Aggiorno la giacenza dell'articolo in automatico
            AggiornaGiacenzaArticoloManualmente()

        End If

        ' The log text uses the Descrizione that was cleaned at the start of the save, and the
        ' entry says creation or modification according to ArticoloCreato.
        If g_DisabilitaLogOperazioni = False Then

            'scrittura log
            If ArticoloCreato = True Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, ("Creazione articolo (" & Codice.Text & " - " & Descrizione.Text & ")"), False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, ("Modifica articolo (" & Codice.Text & " - " & Descrizione.Text & ")"), False)
            End If

        End If


        ' The UM and Campo1 to Campo5 loaders run ahead of CaricaArticolo("Indice"), which reads
        ' the saved article back by the index now in the form.
        CaricaUM()
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        CaricaArticolo("Indice")

        ' After the reload, RegistrazioneCompletata is set and Modificato is cleared, so the form
        ' counts as unchanged. g_AggiornaF_MagazzinoInActivated is raised as well.
        RegistrazioneCompletata = True
        Modificato = False

        g_AggiornaF_MagazzinoInActivated = True

        ' The wait cursor set before the database work is restored here, on the only path that
        ' reaches the write.
        Me.Cursor = Cursors.Default

        ' Cloud mode ends by turning the semaphore green and setting
        ' g_ChiudiFormComunicazioneDatabaseWeb. Local mode shows F_MsgBox modally instead, so the
        ' flag below is cleared only after that dialog closes.
        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
            g_ChiudiFormComunicazioneDatabaseWeb = True
        Else

            F_MsgBox.ShowDialog()
        End If

        ' This is the final reset of the flag raised at the start, matching the resets on the
        ' early exits.
        NoAggiornaActivate = False

    End Sub


End Class
