' Handles the article form's duplication, the renaming of its custom field labels and its
' percentage price adjustments. Duplication snapshots the form's values, lets PulisciCampi reset
' the form, then writes the values back and moves focus to Codice. Renaming a label goes through
' the F_Password input dialog; ControllaNomeCampi rejects a name already used by another label,
' and SalvaNomeCampo writes the four captions to TabellaConfigurazioni. The discount and markup
' buttons rewrite the net or VAT-inclusive price from a percentage and then call the matching
' CalcolaPrezzo routine. The TextChanged handlers set Modificato and enable those buttons only for
' a nonzero percentage.
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Private Sub DuplicaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicaArticolo.Click

        ' The component question is asked only for a composite article and only when
        ' EsistenzaCodiceArticolo("", False) returns True. In every other case
        ' g_DuplicaAncheComponentiArticoloComposto and
        ' g_IndiceArticoloCompostoDaCuiCopiareComponenti keep whatever values they already had.
        If ArticoloComposto.Checked = True Then
            If EsistenzaCodiceArticolo("", False) = True Then
                If MsgBox("Duplicare anche i componenti dell'articolo composto?", vbQuestion + vbYesNo) = vbYes Then
                    g_DuplicaAncheComponentiArticoloComposto = True
                    ' Val reads the leading number of the text, so "12" gives 12 and non-numeric
                    ' text gives 0, the same value the No branch stores.
                    g_IndiceArticoloCompostoDaCuiCopiareComponenti = Val(Indice.Text)
                Else
                    g_DuplicaAncheComponentiArticoloComposto = False
                    g_IndiceArticoloCompostoDaCuiCopiareComponenti = 0
                End If
            End If
        End If

        ' The values are snapshotted before PulisciCampi runs. Only the controls captured here
        ' reach the copy; every other control keeps whatever PulisciCampi leaves in it. A field
        ' that must carry over therefore needs both a capture line here and a restore line below.
        Dim TmpArticolo As Boolean = Articolo.Checked
        Dim TmpArticoloComposto As Boolean = ArticoloComposto.Checked
        Dim TmpArticoloCompostoKit As Boolean = ArticoloCompostoKit.Checked
        Dim TmpArticoloCompostoProduzione As Boolean = ArticoloCompostoProduzione.Checked

        Dim TmpDescrizione As String = Descrizione.Text
        Dim TmpNote As String
        Dim TmpPrezzoAcquisto As String = PrezzoAcquisto.Text
        Dim TmpPrezzoAcquistoIvaInclusa As String
        Dim TmpPrezzoVendita1 As String = PrezzoVendita1.Text
        Dim TmpPrezzoVendita1IvaInclusa As String
        Dim TmpPrezzoVendita2 As String = PrezzoVendita2.Text
        Dim TmpPrezzoVendita2IvaInclusa As String
        Dim TmpPrezzoVendita3 As String = PrezzoVendita3.Text
        Dim TmpPrezzoVendita3IvaInclusa As String
        Dim TmpPrezzoVendita4 As String = PrezzoVendita4.Text
        Dim TmpPrezzoVendita4IvaInclusa As String
        Dim TmpPrezzoVendita5 As String = PrezzoVendita5.Text
        Dim TmpPrezzoVendita5IvaInclusa As String
        TmpNote = Note.Text
        Dim TmpCodiceIva As String = CodiceIva.Text
        Dim TmpUM As String = UM.Text
        Dim TmpCampo1 As String = Campo1.Text
        Dim TmpCampo2 As String = Campo2.Text
        Dim TmpCampo3 As String = Campo3.Text
        Dim TmpCampo4 As String = Campo4.Text
        Dim TmpCampo5 As String = Campo5.Text
        Dim TmpRicaricoVendita1 As String = RicaricoVendita1.Text
        Dim TmpRicaricoVendita2 As String = RicaricoVendita2.Text
        Dim TmpRicaricoVendita3 As String = RicaricoVendita3.Text
        Dim TmpRicaricoVendita4 As String = RicaricoVendita4.Text
        Dim TmpRicaricoVendita5 As String = RicaricoVendita5.Text
        Dim TmpScontoAcquistoText As String = ScontoAcquistoTEXT.Text
        Dim TmpScontoVendita1Text As String = ScontoVendita1TEXT.Text
        Dim TmpScontoVendita2Text As String = ScontoVendita2TEXT.Text
        Dim TmpScontoVendita3Text As String = ScontoVendita3TEXT.Text
        Dim TmpScontoVendita4Text As String = ScontoVendita4TEXT.Text
        Dim TmpScontoVendita5Text As String = ScontoVendita5TEXT.Text
        Dim TmpSconto1Acquisto As String = Sconto1Acquisto.Text
        Dim TmpSconto2Acquisto As String = Sconto2Acquisto.Text
        Dim TmpSconto1Vendita1 As String = Sconto1Vendita1.Text
        Dim TmpSconto2Vendita1 As String = Sconto2Vendita1.Text
        Dim TmpSconto1Vendita2 As String = Sconto1Vendita2.Text
        Dim TmpSconto2Vendita2 As String = Sconto2Vendita2.Text
        Dim TmpSconto1Vendita3 As String = Sconto1Vendita3.Text
        Dim TmpSconto2Vendita3 As String = Sconto2Vendita3.Text
        Dim TmpSconto1Vendita4 As String = Sconto1Vendita4.Text
        Dim TmpSconto2Vendita4 As String = Sconto2Vendita4.Text
        Dim TmpSconto1Vendita5 As String = Sconto1Vendita5.Text
        Dim TmpSconto2Vendita5 As String = Sconto2Vendita5.Text
        TmpPrezzoAcquistoIvaInclusa = PrezzoAcquistoIvaInclusa.Text
        TmpPrezzoVendita1IvaInclusa = PrezzoVendita1IvaInclusa.Text
        TmpPrezzoVendita2IvaInclusa = PrezzoVendita2IvaInclusa.Text
        TmpPrezzoVendita3IvaInclusa = PrezzoVendita3IvaInclusa.Text
        TmpPrezzoVendita4IvaInclusa = PrezzoVendita4IvaInclusa.Text
        TmpPrezzoVendita5IvaInclusa = PrezzoVendita5IvaInclusa.Text
        Dim TmpScortaMinima As String = ScortaMinima.Text
        Dim TmpQuantitaRiordino As String = QuantitaRiordino.Text

        ' PulisciCampi has to run between the snapshot and the restore. Calling it earlier would
        ' capture cleared values, and calling it later would wipe the restored ones.
        PulisciCampi()

        ' The four type check boxes are restored before any text, so the article type is set back
        ' first.
        Articolo.Checked = TmpArticolo
        ArticoloComposto.Checked = TmpArticoloComposto
        ArticoloCompostoKit.Checked = TmpArticoloCompostoKit
        ArticoloCompostoProduzione.Checked = TmpArticoloCompostoProduzione

        Descrizione.Text = TmpDescrizione
        PrezzoAcquisto.Text = TmpPrezzoAcquisto
        PrezzoVendita1.Text = TmpPrezzoVendita1
        PrezzoVendita2.Text = TmpPrezzoVendita2
        PrezzoVendita3.Text = TmpPrezzoVendita3
        PrezzoVendita4.Text = TmpPrezzoVendita4
        PrezzoVendita5.Text = TmpPrezzoVendita5
        Note.Text = TmpNote
        CodiceIva.Text = TmpCodiceIva
        UM.Text = TmpUM

        ' Restoring text fires the TextChanged handlers whenever the value differs from what
        ' PulisciCampi left. For example, a nonempty Campo1 sets Modificato to True, and a nonzero
        ' RicaricoVendita1 re-enables ApplicaRicaricoVendita1 and refreshes its tooltip.
        Campo1.Text = TmpCampo1
        Campo2.Text = TmpCampo2
        Campo3.Text = TmpCampo3
        Campo4.Text = TmpCampo4
        Campo5.Text = TmpCampo5
        RicaricoVendita1.Text = TmpRicaricoVendita1
        RicaricoVendita2.Text = TmpRicaricoVendita2
        RicaricoVendita3.Text = TmpRicaricoVendita3
        RicaricoVendita4.Text = TmpRicaricoVendita4
        RicaricoVendita5.Text = TmpRicaricoVendita5
        ScontoAcquistoTEXT.Text = TmpScontoAcquistoText
        ScontoVendita1TEXT.Text = TmpScontoVendita1Text
        ScontoVendita2TEXT.Text = TmpScontoVendita2Text
        ScontoVendita3TEXT.Text = TmpScontoVendita3Text
        ScontoVendita4TEXT.Text = TmpScontoVendita4Text
        ScontoVendita5TEXT.Text = TmpScontoVendita5Text
        Sconto1Acquisto.Text = TmpSconto1Acquisto
        Sconto2Acquisto.Text = TmpSconto2Acquisto
        Sconto1Vendita1.Text = TmpSconto1Vendita1
        Sconto2Vendita1.Text = TmpSconto2Vendita1
        Sconto1Vendita2.Text = TmpSconto1Vendita2
        Sconto2Vendita2.Text = TmpSconto2Vendita2
        Sconto1Vendita3.Text = TmpSconto1Vendita3
        Sconto2Vendita3.Text = TmpSconto2Vendita3
        Sconto1Vendita4.Text = TmpSconto1Vendita4
        Sconto2Vendita4.Text = TmpSconto2Vendita4
        Sconto1Vendita5.Text = TmpSconto1Vendita5
        Sconto2Vendita5.Text = TmpSconto2Vendita5
        PrezzoAcquistoIvaInclusa.Text = TmpPrezzoAcquistoIvaInclusa
        PrezzoVendita1IvaInclusa.Text = TmpPrezzoVendita1IvaInclusa
        PrezzoVendita2IvaInclusa.Text = TmpPrezzoVendita2IvaInclusa
        PrezzoVendita3IvaInclusa.Text = TmpPrezzoVendita3IvaInclusa
        PrezzoVendita4IvaInclusa.Text = TmpPrezzoVendita4IvaInclusa
        PrezzoVendita5IvaInclusa.Text = TmpPrezzoVendita5IvaInclusa
        ScortaMinima.Text = TmpScortaMinima
        QuantitaRiordino.Text = TmpQuantitaRiordino

        ' Focus goes to Codice and not to a price field, because that is the one identifying field
        ' left as PulisciCampi set it.
        Codice.Focus()

    End Sub

    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        ' On Error Resume Next lets execution reach CaricaNomiCampi and the reset of
        ' NoAggiornaActivate even if a step fails. That includes a failing SalvaNomeCampo.
        On Error Resume Next
        ' NoAggiornaActivate stays True for as long as the modal dialog is open and is cleared
        ' only at the end of the handler.
        NoAggiornaActivate = True
        F_Password.Titolo.Text = "Nome campo 1:"
        ' The proposed value drops the last character, which is the trailing colon. For example,
        ' "Colore:" becomes "Colore". With an empty label the Mid length would be -1; the
        ' resulting error is skipped, so ValoreProposto keeps its previous text.
        F_Password.ValoreProposto.Text = Mid(LabelCampo1.Text, 1, Len(LabelCampo1.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()
        ' A blank or whitespace-only g_PasswordValore leaves the caption unchanged.
        If Trim(g_PasswordValore) <> "" Then

            If ControllaNomeCampi(g_PasswordValore, "LabelCampo1") Then
                ' The colon is added back so the caption keeps the form the other handlers strip
                ' with Mid. SalvaNomeCampo stores the caption with this colon.
                LabelCampo1.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If

        End If

        ' CaricaNomiCampi runs whether or not a new name was accepted.
        CaricaNomiCampi()
        NoAggiornaActivate = False
        On Error GoTo 0
    End Sub

    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        On Error Resume Next
        NoAggiornaActivate = True
        F_Password.Titolo.Text = "Nome campo 2:"
        ' Same flow as LabelCampo1_Click, applied to the second label.
        F_Password.ValoreProposto.Text = Mid(LabelCampo2.Text, 1, Len(LabelCampo2.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()
        If Trim(g_PasswordValore) <> "" Then

            If ControllaNomeCampi(g_PasswordValore, "LabelCampo2") Then
                LabelCampo2.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If

        End If

        CaricaNomiCampi()
        NoAggiornaActivate = False
        On Error GoTo 0
    End Sub

    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        On Error Resume Next
        NoAggiornaActivate = True
        F_Password.Titolo.Text = "Nome campo 3:"
        ' Same flow as LabelCampo1_Click, applied to the third label.
        F_Password.ValoreProposto.Text = Mid(LabelCampo3.Text, 1, Len(LabelCampo3.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()
        If Trim(g_PasswordValore) <> "" Then

            If ControllaNomeCampi(g_PasswordValore, "LabelCampo3") Then
                LabelCampo3.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If

        End If

        CaricaNomiCampi()
        NoAggiornaActivate = False
        On Error GoTo 0
    End Sub

    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        On Error Resume Next
        NoAggiornaActivate = True
        F_Password.Titolo.Text = "Nome campo 4:"
        ' Same flow as LabelCampo1_Click, applied to the fourth label.
        F_Password.ValoreProposto.Text = Mid(LabelCampo4.Text, 1, Len(LabelCampo4.Text) - 1)
        F_Password.AbilitaPasswordChar.Checked = False
        F_Password.ShowDialog()
        If Trim(g_PasswordValore) <> "" Then
            If ControllaNomeCampi(g_PasswordValore, "LabelCampo4") Then
                LabelCampo4.Text = g_PasswordValore & ":"
                SalvaNomeCampo()
            End If
        End If

        CaricaNomiCampi()
        NoAggiornaActivate = False
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Stores all four label captions at once, not just the one that changed. It first checks
    ''' whether TabellaConfigurazioni has a row with Indice greater than 0 and then chooses UPDATE
    ''' or INSERT.
    ''' </summary>
    Public Sub SalvaNomeCampo()

        Dim Com As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader

        g_Comando = "Select Indice from TabellaConfigurazioni where indice > 0 "

        Com.CommandText = g_Comando

        Com.Connection = ConnessioneDB
        Lettore = Com.ExecuteReader

        ' A table whose rows all have Indice of 0 or less counts as empty here and takes the
        ' INSERT branch.
        If Lettore.HasRows = True Then

            ' This UPDATE has no WHERE clause, so it sets the four columns on every row of the
            ' table.
            g_Comando = "UPDATE TabellaConfigurazioni SET "
            g_Comando = g_Comando & "NomeCampo1Articoli = ?, "
            g_Comando = g_Comando & "NomeCampo2Articoli = ?, "
            g_Comando = g_Comando & "NomeCampo3Articoli = ?, "
            g_Comando = g_Comando & "NomeCampo4Articoli = ?"
        Else

            g_Comando = "INSERT INTO TabellaConfigurazioni (NomeCampo1Articoli, NomeCampo2Articoli, NomeCampo3Articoli, NomeCampo4Articoli)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?"
            g_Comando = g_Comando & ")"
        End If

        ' The reader must be closed before the same command and connection run ExecuteNonQuery.
        Lettore.Close()
        Com.CommandText = g_Comando
        Com.Connection = ConnessioneDB
        ' OleDb binds ? placeholders by position, not by name. These four AddWithValue calls must
        ' stay in the same order as the columns in both statements.
        Com.Parameters.AddWithValue("?", LabelCampo1.Text)
        Com.Parameters.AddWithValue("?", LabelCampo2.Text)
        Com.Parameters.AddWithValue("?", LabelCampo3.Text)
        Com.Parameters.AddWithValue("?", LabelCampo4.Text)
        Com.ExecuteNonQuery()

        Com.Dispose()

    End Sub

    ''' <summary>
    ''' Returns False and shows the error at the first label in GroupBoxCampiRinominabili whose
    ''' caption, without its last character, equals the proposed name ignoring case. The label being
    ''' renamed is skipped. For example, if LabelCampo2 reads "Colore:", then renaming LabelCampo1
    ''' to "colore" compares "COLORE" with "COLORE" and fails.
    ''' </summary>
    Function ControllaNomeCampi(ByVal NomeDaAssegnare As String, ByVal NomeOggettoSelezionato As String) As Boolean
        Dim c As Object

        Dim ok As Boolean = True

        For Each c In GroupBoxCampiRinominabili.Controls
            ' GetType().Name must be exactly "Label", so controls of any other type in the group
            ' box are never compared. The name test lets a label keep its current name.
            If c.GetType().Name = "Label" And UCase(c.name) <> UCase(NomeOggettoSelezionato) Then

                ' Math.Max keeps the Mid length at 0 for an empty caption. The proposed name is
                ' not trimmed, so " colore" would not match "Colore:".
                If UCase(Mid(c.text, 1, Math.Max(Len(c.text) - 1, 0))) = UCase(NomeDaAssegnare) Then

                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    ok = False
                    Exit For

                End If

            End If

        Next

        Return ok

    End Function

    ''' <summary>
    ''' Each custom field edit only marks the article as changed.
    ''' </summary>
    Private Sub Campo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        Modificato = True
    End Sub

    Private Sub Campo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        Modificato = True
    End Sub

    Private Sub Campo3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        Modificato = True
    End Sub

    Private Sub Campo4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        Modificato = True
    End Sub

    Private Sub Campo5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.TextChanged
        Modificato = True
    End Sub

    Private Sub ApplicaScontoAcquisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaScontoAcquisto.Click

        ' A zero or unreadable percentage does nothing.
        If ConvertiInNumero(ScontoRicaricoAcquisto.Text) = 0 Then Exit Sub

        ' The discount is applied to the net price, the VAT-inclusive price or both, depending on
        ' which default check box is ticked. For example, 100 with 10 gives 100 - 100/100*10 = 90,
        ' formatted to g_DecimaliPrezzo decimals.
        If PredefinitoAcquisto.Checked = True Then
            PrezzoAcquisto.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) - (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(ScontoRicaricoAcquisto.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoAcquistoIvato.Checked = True Then
            PrezzoAcquistoIvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) - (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(ScontoRicaricoAcquisto.Text)), g_DecimaliPrezzo)
        End If

        ' CalcolaPrezzoAcquisto runs after the rewrite so it works from the new purchase price.
        CalcolaPrezzoAcquisto()
        ' Clearing the box fires ScontoRicaricoAcquisto_TextChanged, which disables both buttons.
        ' A second click cannot compound the same percentage.
        ScontoRicaricoAcquisto.Text = ""
    End Sub

    Private Sub ApplicaRicaricoAcquisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoAcquisto.Click

        ' The markup works the same way as the discount, with the sign reversed.
        If ConvertiInNumero(ScontoRicaricoAcquisto.Text) = 0 Then Exit Sub

        If PredefinitoAcquisto.Checked = True Then
            ' For example, 100 with 10 gives 100 + 100/100*10 = 110.
            PrezzoAcquisto.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(ScontoRicaricoAcquisto.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoAcquistoIvato.Checked = True Then
            PrezzoAcquistoIvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(ScontoRicaricoAcquisto.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoAcquisto()
        ScontoRicaricoAcquisto.Text = ""
    End Sub

    Private Sub ApplicaRicaricoVendita1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoVendita1.Click

        ' The sale price is always rebuilt from the purchase price, not from the current sale
        ' price, so repeated clicks give the same result. Unlike the purchase box, the percentage
        ' is kept in the field.
        If ConvertiInNumero(RicaricoVendita1.Text) = 0 Then Exit Sub

        If PredefinitoVendita1.Checked = True Then
            ' For example, a purchase price of 80 with a markup of 25 gives 80 + 80/100*25 = 100.
            PrezzoVendita1.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(RicaricoVendita1.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoVendita1Ivato.Checked = True Then
            ' The VAT-inclusive sale price is based on the VAT-inclusive purchase price, not on
            ' the net one.
            PrezzoVendita1IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(RicaricoVendita1.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoVendita1()
    End Sub

    Private Sub ApplicaRicaricoVendita2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoVendita2.Click

        ' Same calculation as list 1, using RicaricoVendita2.
        If ConvertiInNumero(RicaricoVendita2.Text) = 0 Then Exit Sub

        If PredefinitoVendita2.Checked = True Then
            PrezzoVendita2.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(RicaricoVendita2.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoVendita2Ivato.Checked = True Then
            PrezzoVendita2IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(RicaricoVendita2.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoVendita2()
    End Sub

    Private Sub ApplicaRicaricoVendita3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoVendita3.Click

        ' Same calculation as list 1, using RicaricoVendita3.
        If ConvertiInNumero(RicaricoVendita3.Text) = 0 Then Exit Sub

        If PredefinitoVendita3.Checked = True Then
            PrezzoVendita3.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(RicaricoVendita3.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoVendita3Ivato.Checked = True Then
            PrezzoVendita3IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(RicaricoVendita3.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoVendita3()
    End Sub

    Private Sub ApplicaRicaricoVendita4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoVendita4.Click

        ' Same calculation as list 1, using RicaricoVendita4.
        If ConvertiInNumero(RicaricoVendita4.Text) = 0 Then Exit Sub

        If PredefinitoVendita4.Checked = True Then
            PrezzoVendita4.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(RicaricoVendita4.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoVendita4Ivato.Checked = True Then
            PrezzoVendita4IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(RicaricoVendita4.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoVendita4()
    End Sub

    Private Sub ApplicaRicaricoVendita5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicaRicaricoVendita5.Click

        ' Same calculation as list 1, using RicaricoVendita5.
        If ConvertiInNumero(RicaricoVendita5.Text) = 0 Then Exit Sub

        If PredefinitoVendita5.Checked = True Then
            PrezzoVendita5.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + (ConvertiInNumero(PrezzoAcquisto.Text) / 100 * ConvertiInNumero(RicaricoVendita5.Text)), g_DecimaliPrezzo)
        End If

        If PredefinitoVendita5Ivato.Checked = True Then
            PrezzoVendita5IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) + (ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / 100 * ConvertiInNumero(RicaricoVendita5.Text)), g_DecimaliPrezzo)
        End If

        CalcolaPrezzoVendita5()

    End Sub

    Private Sub ScontoRicaricoAcquisto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScontoRicaricoAcquisto.TextChanged

        ' Static keeps one ToolTip for the form instance across calls instead of creating a new
        ' one on every keystroke.
        Static TP As New ToolTip
        ' The tooltip shows the converted number, so unreadable text appears as that number rather
        ' than as typed.
        TP.SetToolTip(ApplicaRicaricoAcquisto, "Applica un ricarico del " & ConvertiInNumero(ScontoRicaricoAcquisto.Text) & " % al prezzo d'acquisto")
        TP.SetToolTip(ApplicaScontoAcquisto, "Applica uno sconto del " & ConvertiInNumero(ScontoRicaricoAcquisto.Text) & " % al prezzo d'acquisto")

        ' Both buttons stay disabled while the percentage is zero, which matches the early exit in
        ' their Click handlers.
        If ConvertiInNumero(ScontoRicaricoAcquisto.Text) = 0 Then
            ApplicaRicaricoAcquisto.Enabled = False
            ApplicaScontoAcquisto.Enabled = False
        Else
            ApplicaRicaricoAcquisto.Enabled = True
            ApplicaScontoAcquisto.Enabled = True
        End If
        Modificato = True
    End Sub

    Private Sub RicaricoVendita1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RicaricoVendita1.TextChanged

        Static TP As New ToolTip
        ' This tooltip shows the raw text as typed, not the converted number.
        TP.SetToolTip(ApplicaRicaricoVendita1, "Calcola il prezzo di vendita 1 ricaricando il prezzo d'acquisto del " & RicaricoVendita1.Text & " %")

        If ConvertiInNumero(RicaricoVendita1.Text) = 0 Then
            ApplicaRicaricoVendita1.Enabled = False
        Else
            ApplicaRicaricoVendita1.Enabled = True
        End If

        Modificato = True
    End Sub

    Private Sub RicaricoVendita2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RicaricoVendita2.TextChanged

        Static TP As New ToolTip
        ' Same behaviour as RicaricoVendita1_TextChanged, applied to list 2.
        TP.SetToolTip(ApplicaRicaricoVendita2, "Calcola il prezzo di vendita 2 ricaricando il prezzo d'acquisto del " & RicaricoVendita2.Text & " %")

        If ConvertiInNumero(RicaricoVendita2.Text) = 0 Then
            ApplicaRicaricoVendita2.Enabled = False
        Else
            ApplicaRicaricoVendita2.Enabled = True
        End If
        Modificato = True
    End Sub

End Class
