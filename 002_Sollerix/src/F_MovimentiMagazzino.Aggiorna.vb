' Fills the movements grid, Griglia, from the rows of GrigliaTemp as fixed-width text, one bold
' header row for each article code and one line for each load or unload. Aggiorna_Click first
' calls AggiornaGrigliaTemp and DimensionaGriglia, then walks GrigliaTemp once. Each time the
' article code changes, it adds a new header row, and rows of the same code are expected to be
' consecutive. The running load and unload totals are appended to the previous header, whose index
' is kept in RigaCancellazione. While the walk runs, the form and its command groups are disabled,
' and the progress bar counts the source rows.
Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    Private Sub Aggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aggiorna.Click

        ' Any runtime error makes execution continue with the next statement, so the loop keeps
        ' going past a bad row and the controls disabled below are still re-enabled at the end.
        On Error Resume Next

        'dati richiesti
        Dim CodiceArticolo As String
        Dim d_Descr As String
        Dim d_ValUni As String
        Dim d_QtaCarica As Double
        Dim d_QtaScarica As Double
        Dim TitoloDocumento As String
        Dim Riferimento As String
        Dim NumeroLotto As String
        Dim DataScadenzaLotto As String
        Dim IntestazioneRiga As String
        Dim CambiatoNome As Boolean
        Dim Movimentato As Boolean
        Dim Primario As Boolean
        Dim Secondario As Boolean

        Dim TitoloDocumentoLunghezzaMassima As Integer
        Dim TitoloDocumentoProduzioneLunghezzaMassima As Integer
        Dim IntestazioneRigaPrezzoLunghezzaMassima As Integer

        Dim CodArt_LunghezzaMassima As Integer

        'imposta dimensione colone massime
        CodArt_LunghezzaMassima = 5
        ' Column widths in characters for the unit, the quantity and the unit price of a movement
        ' line, and for the stock figure in a header. The text is laid out in the monospaced
        ' header font, so these widths keep the columns aligned.
        TitoloDocumentoLunghezzaMassima = 10
        TitoloDocumentoProduzioneLunghezzaMassima = 12
        IntestazioneRigaPrezzoLunghezzaMassima = 12

        Me.Cursor = Cursors.WaitCursor

        'disabilita i comandi temporaneamente
        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        GroupBox5.Enabled = False
        GroupBox6.Enabled = False
        GroupBox7.Enabled = False
        GroupBoxCampiRinominabili.Enabled = False
        Chiudi.Enabled = False
        Stampa.Enabled = False

        'toglie l'intestazione della griglia
        Griglia.ColumnHeadersVisible = False

        ' GrigliaTemp is read only after this call, and its row count sets the progress bar
        ' maximum just below.
        AggiornaGrigliaTemp()

        DimensionaGriglia()

        Primario = False

        Dim Descrizione As String = ""

        Dim TitoloDocumentoPrecedente = ""

        CodiceArticolo = ""

        Me.Enabled = False

        ProgressBarMenu.Maximum = GrigliaTemp.RowCount
        ProgressBarMenu.Value = 0

        ' Index in Griglia of the header row of the article being processed. The C/S totals are
        ' appended to this row when the code changes or the last row is reached.
        Dim RigaCancellazione As Integer = 0

        For N As Integer = 0 To GrigliaTemp.RowCount - 1

            'controlla se siamo sul medesimo cod art
            If CodiceArticolo <> "" Then
                If CodiceArticolo <> GrigliaTemp.Rows(N).Cells(NumeroColonnaCodiceArticolo).FormattedValue Then
                    CambiatoNome = True

                    ' Closes the previous article. The header is padded to 102 characters, and
                    ' Math.Max keeps Space from getting a negative count, then " (C: x    S: y)"
                    ' is appended with the totals of its loads and unloads. The totals are then
                    ' reset for the new article.
                    Griglia.Rows(RigaCancellazione).Cells(0).Value = Griglia.Rows(RigaCancellazione).Cells(0).FormattedValue & Space(Math.Max(0, 102 - Len(Griglia.Rows(RigaCancellazione).Cells(0).FormattedValue))) & " (C: " & FormatNumber(d_QtaCarica, g_DecimaliQta) & "    S: " & FormatNumber(d_QtaScarica, g_DecimaliQta) & ")"

                    d_QtaCarica = 0
                    d_QtaScarica = 0
                    RigaCancellazione = 0
                Else
                    CambiatoNome = False
                End If
            End If

            ' A header row is added on the first row and on every change of article code.
            If CambiatoNome = True Or CodiceArticolo = "" Then
                'metto il nome dell'articolo in grassetto
                RigaCancellazione = Griglia.RowCount
                Griglia.Rows.Add()
                IntestazioneRiga = GrigliaTemp.Rows(N).Cells(NumeroColonnaCodiceArticolo).FormattedValue & " - " & GrigliaTemp.Rows(N).Cells(NumeroColonnaDescrizioneArticolo).FormattedValue

                ' The header is limited to 102 characters: a longer one keeps its first 99
                ' characters plus "...", which gives exactly 102.
                If Len(IntestazioneRiga) > 102 Then
                    IntestazioneRiga = Mid(IntestazioneRiga, 1, 99) & "..."
                End If

                Dim Qta = FormatNumber(ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaQtaMagazzino).FormattedValue), g_DecimaliQta)
                If Len(Qta) > IntestazioneRigaPrezzoLunghezzaMassima Then
                    Qta = Mid(Qta, 1, IntestazioneRigaPrezzoLunghezzaMassima)
                End If

                ' The stock balance is shown only when no date bound and no company filter is set.
                ' For "A1 - Vite" (9 characters), 93 spaces pad it to 102, then "SALDO:" follows,
                ' and a 5-character quantity is preceded by 7 spaces to fill its 12-character
                ' column.
                If IsDateCris(Dal.Text) Or IsDateCris(Al.Text) Or CodiceRagioneSociale.Text <> "" Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = IntestazioneRiga & Space(102 - Len(IntestazioneRiga))
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = IntestazioneRiga & Space(102 - Len(IntestazioneRiga)) & "SALDO:" & Space(IntestazioneRigaPrezzoLunghezzaMassima - Len(Qta)) & Qta
                End If

                Griglia.Item(0, Griglia.RowCount - 1).Style.Font = New Font("Courier New", 9, FontStyle.Bold)
                Griglia.Item(0, Griglia.RowCount - 1).Style.BackColor = Color.WhiteSmoke
                Griglia.Item(0, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
                'fine metto il nome dell'articolo in grassetto

                CodiceArticolo = GrigliaTemp.Rows(N).Cells(NumeroColonnaCodiceArticolo).FormattedValue

                ' Reset for each article, so the "not moved" line below can be added only until
                ' the first load or unload of that article.
                Movimentato = False
            End If

            TitoloDocumento = GrigliaTemp.Rows(N).Cells(NumeroColonnaUMMovimenti).FormattedValue
            d_Descr = FormatNumber(ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaQtaMovimenti).FormattedValue), g_DecimaliQta)
            d_ValUni = FormatNumber(ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaPrezzoUnitarioMovimenti).FormattedValue), g_DecimaliPrezzo)

            NumeroLotto = GrigliaTemp.Rows(N).Cells(NumeroColonnaNumeroLotto).FormattedValue
            DataScadenzaLotto = GrigliaTemp.Rows(N).Cells(NumeroColonnaDataLotto).FormattedValue

            ' Only these four movement types get a document reference. Any other type is labelled
            ' as a manual stock change.
            If GrigliaTemp.Rows(N).Cells(NumeroColonnaTipoMovimento).FormattedValue = "Documento" Or GrigliaTemp.Rows(N).Cells(NumeroColonnaTipoMovimento).FormattedValue = "Inventario" Or GrigliaTemp.Rows(N).Cells(NumeroColonnaTipoMovimento).FormattedValue = "Produzione" Or GrigliaTemp.Rows(N).Cells(NumeroColonnaTipoMovimento).FormattedValue = "Spostamento" Then
                ' When DaTerzi is "1", the reference is built from the referenced document's code,
                ' number and date. Otherwise it uses the movement's own document code, number,
                ' series and date. Both end with the company name.
                If GrigliaTemp.Rows(N).Cells(NumeroColonnaDaTerzi).FormattedValue = "1" Then
                    Riferimento = GrigliaTemp.Rows(N).Cells(NumeroColonnaRiferimentoDocumento).FormattedValue & " N° " & GrigliaTemp.Rows(N).Cells(NumeroColonnaNumeroRiferimentoDocumento).FormattedValue & " del " & GrigliaTemp.Rows(N).Cells(NumeroColonnaDataRiferimentoDocumento).FormattedValue & " / " & GrigliaTemp.Rows(N).Cells(NumeroColonnaRagioneSocialeMovimenti).FormattedValue
                Else
                    If TitoloDocumentoPrecedente <> "" Then
                        Riferimento = GrigliaTemp.Rows(N).Cells(NumeroColonnaCodiceDocumentoMovimenti).FormattedValue & " N° " & GrigliaTemp.Rows(N).Cells(NumeroColonnaNumeroDocumentoMovimenti).FormattedValue & GrigliaTemp.Rows(N).Cells(NumeroColonnaSerieDocumentoMovimenti).FormattedValue & " del " & GrigliaTemp.Rows(N).Cells(NumeroColonnaDataDocumentoMovimenti).FormattedValue & " (" & g_NomeCodiceIdentificativoArticolo & ": " & TitoloDocumentoPrecedente & ") / " & GrigliaTemp.Rows(N).Cells(NumeroColonnaRagioneSocialeMovimenti).FormattedValue
                    Else
                        Riferimento = GrigliaTemp.Rows(N).Cells(NumeroColonnaCodiceDocumentoMovimenti).FormattedValue & " N° " & GrigliaTemp.Rows(N).Cells(NumeroColonnaNumeroDocumentoMovimenti).FormattedValue & GrigliaTemp.Rows(N).Cells(NumeroColonnaSerieDocumentoMovimenti).FormattedValue & " del " & GrigliaTemp.Rows(N).Cells(NumeroColonnaDataDocumentoMovimenti).FormattedValue & " / " & GrigliaTemp.Rows(N).Cells(NumeroColonnaRagioneSocialeMovimenti).FormattedValue
                    End If
                End If
            Else
                Riferimento = "Modifica Manuale Giacenza"
            End If


            ' Batch number and expiry are appended only when the checkbox is set and a batch
            ' number exists. The expiry is omitted when empty.
            If VisualizzaDatiLotto.Checked = True Then
                If NumeroLotto <> "" Then
                    If DataScadenzaLotto <> "" Then
                        Riferimento = Riferimento & "  -  (N° Lotto: " & NumeroLotto & " Scad. " & DataScadenzaLotto & ")"
                    Else
                        Riferimento = Riferimento & "  -  (N° Lotto: " & NumeroLotto & ")"
                    End If
                End If
            End If

            ' Values longer than their column are cut, so the padding computed below is never
            ' negative.
            If Len(TitoloDocumento) > CodArt_LunghezzaMassima Then
                TitoloDocumento = Mid(TitoloDocumento, 1, CodArt_LunghezzaMassima)
            End If
            If Len(d_Descr) > TitoloDocumentoLunghezzaMassima Then
                d_Descr = Mid(d_Descr, 1, TitoloDocumentoLunghezzaMassima)
            End If
            If Len(d_ValUni) > TitoloDocumentoProduzioneLunghezzaMassima Then
                d_ValUni = Mid(d_ValUni, 1, TitoloDocumentoProduzioneLunghezzaMassima)
            End If

            ' The unit is left-aligned in 5 characters. Quantity and price are right-aligned in 10
            ' and 12 characters. For example, quantity "10" gets 8 leading spaces.
            Descrizione = TitoloDocumento & Space(CodArt_LunghezzaMassima - Len(TitoloDocumento)) & "   " & Space(TitoloDocumentoLunghezzaMassima - Len(d_Descr)) & d_Descr & "   Prz. Un. " & Space(TitoloDocumentoProduzioneLunghezzaMassima - Len(d_ValUni)) & d_ValUni & " € - " & Riferimento

            ' A load line is added for any non-zero load value, while an unload line below needs a
            ' value greater than zero. A row with both gets two lines.
            If ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaCaricaMovimenti).FormattedValue) <> 0 Then 'carica
                Griglia.Rows.Add()
                Movimentato = True

                If Primario = True Then
                    'è in movimento primario e cambia la parola carica con sottocarica
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = " ∟ CARICO   »  " & Descrizione
                    Primario = False
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = "   CARICO   »  " & Descrizione
                End If
            End If

            If ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaScaricaMovimenti).FormattedValue) > 0 Then 'scarica
                Griglia.Rows.Add()
                Movimentato = True

                If Primario = True Then
                    'è in movimento primario e cambia la parola scarica con sottoscarica
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = " ∟ SCARICO  »  " & Descrizione
                    Primario = False
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = "   SCARICO  »  " & Descrizione
                End If
            End If

            ' Totals add up every source row of the article, including rows that produced no line.
            d_QtaCarica = d_QtaCarica + ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaCaricaMovimenti).FormattedValue)
            d_QtaScarica = d_QtaScarica + ConvertiInNumero(GrigliaTemp.Rows(N).Cells(NumeroColonnaScaricaMovimenti).FormattedValue)

            ' The first source row never produces this line.
            If Movimentato = False And Not N = 0 Then
                Griglia.Rows.Add()
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = "ARTICOLO NON MOVIMENTATO"
            End If

            ' The last row has no following code change, so the totals of the final article are
            ' appended here in the same way as above.
            If N = GrigliaTemp.RowCount - 1 Then
                Griglia.Rows(RigaCancellazione).Cells(0).Value = Griglia.Rows(RigaCancellazione).Cells(0).FormattedValue & Space(Math.Max(0, 102 - Len(Griglia.Rows(RigaCancellazione).Cells(0).FormattedValue))) & " (C: " & FormatNumber(d_QtaCarica, g_DecimaliQta) & "    S: " & FormatNumber(d_QtaScarica, g_DecimaliQta) & ")"
            End If

            Secondario = False

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
        Next

        If Griglia.RowCount > 0 Then
            Griglia.Rows.Add()
        End If

        If Griglia.RowCount > 0 Then
            If Griglia.Rows(Griglia.RowCount - 1).Cells(0).FormattedValue = "" Then
                Griglia.Rows.RemoveAt(Griglia.RowCount - 1)
            End If
        End If

        ' Restores the form even if the grid is empty. The progress bar is cleared for the next
        ' run.
        Me.Enabled = True
        ProgressBarMenu.Value = 0

        Griglia.Focus()
        Griglia.ClearSelection()

        'riabilita i comandi
        GroupBox1.Enabled = True
        GroupBox3.Enabled = True
        GroupBox5.Enabled = True
        GroupBox6.Enabled = True
        GroupBox7.Enabled = True
        GroupBoxCampiRinominabili.Enabled = True
        Chiudi.Enabled = True
        Stampa.Enabled = True

        ' After a run that produced rows, Aggiorna stays disabled and stock verification becomes
        ' available. With an empty result, Aggiorna can be pressed again.
        If Griglia.RowCount > 0 Then
            Aggiorna.Enabled = False
            VerificaERiallineaGiacenze.Enabled = True
        Else
            Aggiorna.Enabled = True
            VerificaERiallineaGiacenze.Enabled = False
        End If

        Me.Cursor = Cursors.Default

        ' Restores normal error handling before leaving the handler.
        On Error GoTo 0

    End Sub

End Class
