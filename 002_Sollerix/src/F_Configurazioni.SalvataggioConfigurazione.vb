Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the whole general-configuration form to TabellaConfigurazioni. It stops early, with
    ''' nothing written, when the demo password rule or ControllaCampi rejects the input. Otherwise
    ''' it trims the table to the row with indice 1, saves the images, and aligns the image-related
    ''' checkboxes with the images actually present. It then updates that row, or inserts it if
    ''' missing. Finally it stores per-machine settings, writes the log entry, refreshes the global
    ''' image flags, restarts the background loader if any image exists, and shows F_MsgBox.
    ''' </summary>
    Private Sub SalvaConfigurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaConfigurazione.Click


        ' Comando is used twice: first for the existence SELECT, then for the final UPDATE or
        ' INSERT. Comando1 serves only the DELETE and is disposed right after it.
        Dim Comando As New OleDb.OleDbCommand()
        Dim Comando1 As New OleDb.OleDbCommand()
        ' Only HasRows is read from this reader. It decides between the UPDATE and INSERT
        ' branches, and no column values are fetched.
        Dim DRNomeInfoAziendali As OleDb.OleDbDataReader


        ' When g_Attivato is False, any text in either password box aborts the save before any
        ' database change. With both boxes empty, the save continues normally.
        If g_Attivato = False Then
            If PasswordProgramma.Text <> "" Or ConfermaPasswordProgramma.Text <> "" Then
                MsgBox("Attenzione, nella versione dimostrativa non è possibile impostare una password di accesso!", vbOKOnly + vbExclamation)
                Exit Sub
            End If
        End If

        ' ControllaCampi runs after the demo check and before anything is written. If it returns
        ' False, the table, images, globals and cursor are all left as they were.
        If ControllaCampi() = False Then Exit Sub

        ' Only the user's answer changes the value. For example, entering 3 shows the prompt: Yes
        ' rewrites the box to "2", which is the value later saved through Val. No keeps 3 and
        ' saves it unchanged.
        If ConvertiInNumero(DecimaliValuta.Text) <> 2 Then
            If MsgBox("Attenzione si è deciso di impostare i decimali della valuta a " + DecimaliValuta.Text + ", reimpostarli correttamente a 2?", vbYesNo + vbQuestion) = vbYes Then
                DecimaliValuta.Text = "2"
            End If
        End If
        ' The wait cursor is set only after both prompts above. It is restored just before the
        ' final dialog.
        Me.Cursor = Cursors.WaitCursor

        ' Deletes every configuration row except indice 1. This leaves at most one row, which the
        ' UPDATE further down depends on because that statement has no WHERE clause and rewrites
        ' every remaining row.
        g_Comando = "DELETE from TabellaConfigurazioni where indice <> 1"
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

        ' The three image saves run before the checks below. Those checks read the Image
        ' properties of the picture boxes.
        SalvaImmagine()
        SalvaImmagineFinePaginaDocumenti()
        SalvaImmagineFinePaginaDocumentiA5()

        ' With no full-width logo image loaded, the standard-logo option is selected. This happens
        ' before LogoFull.Checked is read into the SQL text.
        If LogoAziendaFull.Image Is Nothing Then LogoStandard.Checked = True

        ' Both logo boxes must be empty for the logo flags to be forced off. If either image is
        ' present, the user's choices stay as they are. The stored flags therefore never ask for a
        ' logo when none exists.
        If LogoAzienda.Image Is Nothing And LogoAziendaFull.Image Is Nothing Then
            VisualizzaLogoInStampa.Checked = False
            VisualizzaLogoInDocumenti.Checked = False
        End If

        ' The footer-image flag is cleared only when both the full-size and the A5 footer images
        ' are missing.
        If ImmagineFinePaginaDocumenti.Image Is Nothing And ImmagineFinePaginaDocumentiA5.Image Is Nothing Then
            VisualizzaImmagineFinePaginaInDocumenti.Checked = False
        End If

        ' Checks whether the row with indice 1 survived the DELETE. The SELECT runs on the same
        ' ConnessioneDB used by every other statement in this method.
        g_Comando = "Select Indice from TabellaConfigurazioni where indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DRNomeInfoAziendali = Comando.ExecuteReader

        ' If the row exists, it is updated in place. If it does not, the Else branch inserts a new
        ' row whose column list mirrors these assignments.
        If DRNomeInfoAziendali.HasRows = True Then

            ' The statement is built in the shared global g_Comando, one column per line. Text
            ' values pass through ConvertiInStringa and are enclosed in single quotes, while
            ' numeric and flag values are appended unquoted.
            g_Comando = "UPDATE TabellaConfigurazioni SET "
            g_Comando = g_Comando + "RagioneSociale = '" + ConvertiInStringa(RagioneSociale.Text) + "', "
            g_Comando = g_Comando + "Indirizzo = '" + ConvertiInStringa(Indirizzo.Text) + "', "
            g_Comando = g_Comando + "Cap = '" + ConvertiInStringa(Cap.Text) + "', "
            g_Comando = g_Comando + "Comune = '" + ConvertiInStringa(Comune.Text) + "', "
            g_Comando = g_Comando + "Provincia = '" + ConvertiInStringa(Provincia.Text) + "', "
            g_Comando = g_Comando + "PIva = '" + ConvertiInStringa(PIva.Text) + "', "
            g_Comando = g_Comando + "CodiceFiscale = '" + ConvertiInStringa(Me.CodiceFiscale.Text) + "', "
            g_Comando = g_Comando + "Nazione = '" + ConvertiInStringa(Nazione.Text) + "', "
            g_Comando = g_Comando + "Riga1 = '" + ConvertiInStringa(Riga1.Text) + "', "
            g_Comando = g_Comando + "Riga2 = '" + ConvertiInStringa(Riga2.Text) + "', "
            g_Comando = g_Comando + "Riga3 = '" + ConvertiInStringa(Riga3.Text) + "', "
            ' Only the password and a few other fields are trimmed. For example, "  abc " is
            ' stored as "abc".
            g_Comando = g_Comando + "PasswordProgramma = '" + Trim(ConvertiInStringa(PasswordProgramma.Text)) + "', "
            ' GetHashCode on a CheckState returns the enum's integer value: Unchecked gives 0,
            ' Checked gives 1, and Indeterminate gives 2. That number is what lands in the column.
            g_Comando = g_Comando + "VisualizzaIntestazioneInStampa = " & VisualizzaIntestazioneInStampa.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "VisualizzaLogoInStampa = " & VisualizzaLogoInStampa.CheckState.GetHashCode() & ","
            g_Comando = g_Comando + "VisualizzaLogoInDocumenti = " & VisualizzaLogoInDocumenti.CheckState.GetHashCode() & ","
            ' Val reads leading digits and stops at the first character that is not numeric. For
            ' example, "3" gives 3, "2x" gives 2, and an empty box gives 0. No error is raised for
            ' bad text.
            g_Comando = g_Comando + "DecimaliPrezzo = " & Val(DecimaliPrezzo.Text) & ","
            g_Comando = g_Comando + "DecimaliQta = " & Val(DecimaliQta.Text) & ", "
            ' The line colour is stored as three separate 0–255 components. For example, a
            ' BackColor of RGB(0, 128, 255) writes 0, 128 and 255 into the R, G and B columns.
            g_Comando = g_Comando + "ColoreLineaIntestazioneR = " & Val(ColoreLinea.BackColor.R) & ","
            g_Comando = g_Comando + "ColoreLineaIntestazioneG = " & Val(ColoreLinea.BackColor.G) & ","
            g_Comando = g_Comando + "ColoreLineaIntestazioneB = " & Val(ColoreLinea.BackColor.B) & ","
            ' Str always uses a period as the decimal separator, whatever the regional settings,
            ' and puts a leading space before non-negative numbers. For example, 20.5 becomes "
            ' 20.5", which keeps the SQL numeric literal valid where the locale uses commas.
            g_Comando = g_Comando + "RitenutaAccontoProposta = " + Str(ConvertiInNumero(RitenutaAccontoProposta.Text)) + ","
            g_Comando = g_Comando + "VisualizzaLineaInStampa = " & VisualizzaLineaInStampa.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "DimensioneCarattereRagioneSocialeInStampa = " & Val(DimensioneCarattereRagioneSocialeInStampa.Text) & ", "
            g_Comando = g_Comando + "NumeroCopieStampaDocumento = " & Val(NumeroCopieStampaDocumento.Text) & ", "
            ' The column name is delimited with square brackets in the SQL text. The same
            ' bracketed form is repeated in the INSERT column list.
            g_Comando = g_Comando + "[TestoPredefinitoEmail] = '" + ConvertiInStringa(TestoPredefinitoEmail.Text) + "', "
            g_Comando = g_Comando + "StampantePredefinita = '" + ConvertiInStringa(StampantePredefinita.Text) + "', "
            g_Comando = g_Comando + "RagioneSocialeInCorsivo = " & RagioneSocialeInCorsivo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "RigheInCorsivo = " & RigheInCorsivo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "DimensioneCarattereRigheInStampa = " & Val(DimensioneCarattereRigheInStampa.Text) & ", "
            g_Comando = g_Comando + "RigheGrassetto = " & RigheGrassetto.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "RagioneSocialeGrassetto = " & RagioneSocialeGrassetto.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "FontRagioneSociale = '" + ConvertiInStringa(FontRagioneSociale.Text) + "', "
            g_Comando = g_Comando + "FontRighe = '" + ConvertiInStringa(FontRighe.Text) + "', "
            g_Comando = g_Comando + "ColoreRagioneSocialeR = " & Val(ColoreRagioneSociale.BackColor.R) & ","
            g_Comando = g_Comando + "ColoreRagioneSocialeG = " & Val(ColoreRagioneSociale.BackColor.G) & ","
            g_Comando = g_Comando + "ColoreRagioneSocialeB = " & Val(ColoreRagioneSociale.BackColor.B) & ", "
            g_Comando = g_Comando + "ColoreRigheR = " & Val(ColoreRighe.BackColor.R) & ","
            g_Comando = g_Comando + "ColoreRigheG = " & Val(ColoreRighe.BackColor.G) & ","
            g_Comando = g_Comando + "ColoreRigheB = " & Val(ColoreRighe.BackColor.B) & ", "
            g_Comando = g_Comando + "VisualizzaImmagineFinePaginaInDocumenti = " & VisualizzaImmagineFinePaginaInDocumenti.CheckState.GetHashCode() & ", "
            ' DecimaliValuta is written from the text box as it stands after the earlier prompt.
            ' That is either the user's value or "2".
            g_Comando = g_Comando + "DecimaliValuta = " & Val(DecimaliValuta.Text) & ", "
            g_Comando = g_Comando + "DomandaRecuperoPassword = '" + Trim(ConvertiInStringa(DomandaRecuperoPassword.Text)) + "', "
            g_Comando = g_Comando + "RispostaRecuperoPassword = '" + Trim(ConvertiInStringa(RispostaRecuperoPassword.Text)) + "', "
            g_Comando = g_Comando + "SuggerimentoRecuperoPassword = '" + Trim(ConvertiInStringa(SuggerimentoRecuperoPassword.Text)) + "', "
            g_Comando = g_Comando + "FormatoNumerazioneDocumenti = '" + Trim(ConvertiInStringa(FormatoNumerazioneDocumenti.Text)) + "', "
            g_Comando = g_Comando + "IT = " & IT.CheckState.GetHashCode() & ", "
            ' Each checked identification option appends its own assignment with a fixed literal:
            ' Seriale, Matricola or IMEI. The column value comes from these literals, not from any
            ' text box.
            If NomeCodiceIdentificativoArticoloSeriale.Checked = True Then g_Comando = g_Comando + "NomeCodiceIdentificativoArticolo = 'Seriale', "
            If NomeCodiceIdentificativoArticoloMatricola.Checked = True Then g_Comando = g_Comando + "NomeCodiceIdentificativoArticolo = 'Matricola', "
            If NomeCodiceIdentificativoArticoloIMEI.Checked = True Then g_Comando = g_Comando + "NomeCodiceIdentificativoArticolo = 'IMEI', "
            g_Comando = g_Comando + "ClientDiPostaPredefinito = '" + ConvertiInStringa(ClientDiPostaPredefinito.Text) + "', "
            ' ConvertiTrueFalse turns each purchase and sale default checkbox into the value
            ' written unquoted into the SQL. The same conversion is used in the INSERT branch, so
            ' both branches store identical values.
            g_Comando = g_Comando + "PredefinitoAcquisto = " & ConvertiTrueFalse(PredefinitoAcquisto.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoAcquistoIvato = " & ConvertiTrueFalse(PredefinitoAcquistoIvato.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita1 = " & ConvertiTrueFalse(PredefinitoVendita1.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita1Ivato = " & ConvertiTrueFalse(PredefinitoVendita1Ivato.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita2 = " & ConvertiTrueFalse(PredefinitoVendita2.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita2Ivato = " & ConvertiTrueFalse(PredefinitoVendita2Ivato.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita3 = " & ConvertiTrueFalse(PredefinitoVendita3.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita3Ivato = " & ConvertiTrueFalse(PredefinitoVendita3Ivato.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita4 = " & ConvertiTrueFalse(PredefinitoVendita4.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita4Ivato = " & ConvertiTrueFalse(PredefinitoVendita4Ivato.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita5 = " & ConvertiTrueFalse(PredefinitoVendita5.Checked) & ", "
            g_Comando = g_Comando + "PredefinitoVendita5Ivato = " & ConvertiTrueFalse(PredefinitoVendita5Ivato.Checked) & ", "
            g_Comando = g_Comando + "DimensioneCarattereRigheDocumento = " & Val(DimensioneCarattereRigheDocumento.Text) & ", "
            g_Comando = g_Comando + "DimensioneCarattereOggettoModelloSemplificato = " & Val(DimensioneCarattereOggettoModelloSemplificato.Text) & ", "
            g_Comando = g_Comando + "DimensioneCarattereDescrizioneModelloSemplificato = " & Val(DimensioneCarattereDescrizioneModelloSemplificato.Text) & ", "
            g_Comando = g_Comando + "SezioneTotaliInMinuscolo = " & SezioneTotaliInMinuscolo.CheckState.GetHashCode() & ", "
            ' The percentage and amount fields go through ConvertiInNumero and then Str. This
            ' gives them the same period-separated numeric form as RitenutaAccontoProposta.
            g_Comando = g_Comando + "PercentualeCalcoloRitenutaProposta = " + Str(ConvertiInNumero(PercentualeCalcoloRitenutaProposta.Text)) + ", "
            g_Comando = g_Comando + "ImportoMinimoLiquidazioneIva = " + Str(ConvertiInNumero(ImportoMinimoLiquidazioneIva.Text)) + ", "
            g_Comando = g_Comando + "IvaPerCassa = " & IvaPerCassa.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "PercentualeRivalsaINPS = " + Str(ConvertiInNumero(PercentualeRivalsaINPS.Text)) + ", "
            g_Comando = g_Comando + "PercentualeContributoCassaPrevidenziale = " + Str(ConvertiInNumero(PercentualeContributoCassaPrevidenziale.Text)) + ", "
            g_Comando = g_Comando + "CodiceRigaRivalsaINPS = '" + Trim(ConvertiInStringa(CodiceRigaRivalsaINPS.Text)) + "', "
            g_Comando = g_Comando + "CodiceRigaContributoCassaPrevidenziale = '" + Trim(ConvertiInStringa(CodiceRigaContributoCassaPrevidenziale.Text)) + "', "
            g_Comando = g_Comando + "TipoCassaFatturaPA = '" + Trim(ConvertiInStringa(TipoCassaFatturaPA.Text)) + "', "
            g_Comando = g_Comando + "AbilitaMacro = " & AbilitaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "InserisciCassaMacro = " & InserisciCassaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "AbilitaRitenutaCassaMacro = " & AbilitaRitenutaCassaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "InserisciINPSMacro = " & InserisciINPSMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "AbilitaRitenutaMacroINPS = " & AbilitaRitenutaMacroINPS.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "ApplicaRitenutaATutteLeRigheMacro = " & ApplicaRitenutaATutteLeRigheMacro.CheckState.GetHashCode() & ", "
            ' DisattivaeSollerix is reset to 0 on every save, regardless of anything on the form.
            g_Comando = g_Comando + "DisattivaeSollerix = 0, "
            g_Comando = g_Comando + "TipoAttivita = '" + ConvertiInStringa(TipoAttivita.Text) + "', "
            g_Comando = g_Comando + "TipoVendita = '" + ConvertiInStringa(TipoVendita.Text) + "', "
            g_Comando = g_Comando + "AggiornaAutomaticamentePrezziArticoliComposti = " & AggiornaAutomaticamentePrezziArticoliComposti.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "PEC = '" + Trim(ConvertiInStringa(PEC.Text)) + "',"
            ' CodiceUfficio is trimmed and upper-cased before storage. For example, " abc123 " is
            ' stored as "ABC123".
            g_Comando = g_Comando + "CodiceUfficio = '" + UCase(Trim(ConvertiInStringa(CodiceUfficio.Text))) + "',"
            g_Comando = g_Comando + "DecimaliPrezzoIngresso = " & Val(DecimaliPrezzoIngresso.Text) & ","
            g_Comando = g_Comando + "DecimaliQtaIngresso = " & Val(DecimaliQtaIngresso.Text) & ", "
            g_Comando = g_Comando + "AbilitaGestioneEnasarco = " & AbilitaGestioneEnasarco.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "MetodoDiCompressioneFile = '" + ConvertiInStringa(MetodoDiCompressioneFile.Text) + "', "
            g_Comando = g_Comando + "PercorsoAlternativoClientDiPosta = '" + ConvertiInStringa(Trim(PercorsoAlternativoClientDiPosta.Text)) + "', "
            g_Comando = g_Comando + "LogoFull = " & ConvertiTrueFalse(LogoFull.Checked) & ", "

            g_Comando = g_Comando + "[ClausoleRiparazioni] = '" + Trim(ConvertiInStringa(ClausoleRiparazioni.Text)) + "', "
            ' These two use Boolean.GetHashCode, which returns 1 for True and 0 for False. The
            ' stored values therefore match the 0/1 range of the CheckState columns above.
            g_Comando = g_Comando + "InviaMailAClienteRiparazioni = " & InviaMailAClienteRiparazioni.Checked.GetHashCode() & ", "
            g_Comando = g_Comando + "PubblicaStatoRiparazione = " & PubblicaStatoRiparazione.Checked.GetHashCode() & ", "
            ' The FE user and password run through ConvertiInStringa first, then
            ' PulisciStringaDaCaratteriSpeciali, and finally Trim, in that order.
            g_Comando = g_Comando + "UtenteFE = '" + Trim(PulisciStringaDaCaratteriSpeciali(ConvertiInStringa(CodiceClienteFE.Text))) + "', "
            g_Comando = g_Comando + "PasswordFE = '" + Trim(PulisciStringaDaCaratteriSpeciali(ConvertiInStringa(PasswordFE.Text))) + "', "

            g_Comando = g_Comando + "[ClausoleInterventi] = '" + Trim(ConvertiInStringa(ClausoleInterventi.Text)) + "', "
            ' This is the last assignment, so it has no trailing comma. Any column added after it
            ' needs a comma appended here, and a matching entry in the INSERT column list and
            ' VALUES.
            g_Comando = g_Comando + "EmailAziendaleRicevuteInterventi = '" + Trim(ConvertiInStringa(EmailAziendaleRicevuteInterventi.Text)) + "' "

        Else
            ' The VALUES built below must follow this column list one for one, in the same order.
            ' Adding, removing or reordering a column means editing this list, the VALUES lines
            ' and the UPDATE branch together.
            g_Comando = "INSERT INTO TabellaConfigurazioni (RagioneSociale, Indirizzo, Cap, Comune, Provincia, PIva, CodiceFiscale, Nazione, Riga1, Riga2, Riga3, PasswordProgramma, VisualizzaIntestazioneInStampa, VisualizzaLogoInStampa, VisualizzaLogoInDocumenti, DecimaliPrezzo, DecimaliQta, ColoreLineaIntestazioneR, ColoreLineaIntestazioneG, ColoreLineaIntestazioneB, RitenutaAccontoProposta, VisualizzaLineaInStampa, DimensioneCarattereRagioneSocialeInStampa, NumeroCopieStampaDocumento, [TestoPredefinitoEmail], StampantePredefinita, RagioneSocialeInCorsivo, RigheInCorsivo, DimensioneCarattereRigheInStampa, RigheGrassetto, RagioneSocialeGrassetto, FontRagioneSociale, FontRighe, ColoreRagioneSocialeR, ColoreRagioneSocialeG, ColoreRagioneSocialeB, ColoreRigheR, ColoreRigheG, ColoreRigheB, VisualizzaImmagineFinePaginaInDocumenti, DecimaliValuta, DomandaRecuperoPassword, RispostaRecuperoPassword, SuggerimentoRecuperoPassword, FormatoNumerazioneDocumenti, IT, NomeCodiceIdentificativoArticolo, ClientDiPostaPredefinito, PredefinitoAcquisto, PredefinitoAcquistoIvato, PredefinitoVendita1, PredefinitoVendita1Ivato, PredefinitoVendita2, PredefinitoVendita2Ivato, PredefinitoVendita3, PredefinitoVendita3Ivato, PredefinitoVendita4, PredefinitoVendita4Ivato, PredefinitoVendita5, PredefinitoVendita5Ivato, DimensioneCarattereRigheDocumento, DimensioneCarattereOggettoModelloSemplificato, DimensioneCarattereDescrizioneModelloSemplificato, SezioneTotaliInMinuscolo, PercentualeCalcoloRitenutaProposta, ImportoMinimoLiquidazioneIva, IvaPerCassa, PercentualeRivalsaINPS, PercentualeContributoCassaPrevidenziale, CodiceRigaRivalsaINPS, CodiceRigaContributoCassaPrevidenziale, TipoCassaFatturaPA, AbilitaMacro, InserisciCassaMacro, AbilitaRitenutaCassaMacro, InserisciINPSMacro, AbilitaRitenutaMacroINPS, ApplicaRitenutaATutteLeRigheMacro, DisattivaeSollerix, TipoAttivita, TipoVendita, AggiornaAutomaticamentePrezziArticoliComposti, PEC, CodiceUfficio, DecimaliPrezzoIngresso, DecimaliQtaIngresso, AbilitaGestioneEnasarco, MetodoDiCompressioneFile, PercorsoAlternativoClientDiPosta, LogoFull, [ClausoleRiparazioni], InviaMailAClienteRiparazioni, PubblicaStatoRiparazione, UtenteFE, PasswordFE, [ClausoleInterventi], EmailAziendaleRicevuteInterventi)"
            g_Comando = g_Comando + "VALUES ("
            g_Comando = g_Comando + "'" + ConvertiInStringa(RagioneSociale.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Indirizzo.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Cap.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Comune.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Provincia.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(PIva.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Me.CodiceFiscale.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Nazione.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Riga1.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Riga2.Text) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(Riga3.Text) + "',"
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(PasswordProgramma.Text)) + "', "
            ' The leading empty string only starts the concatenation. The & operator turns the
            ' numeric value into text before it is appended.
            g_Comando = g_Comando + "" & VisualizzaIntestazioneInStampa.CheckState.GetHashCode() & ","
            g_Comando = g_Comando + "" & VisualizzaLogoInStampa.CheckState.GetHashCode() & ","
            g_Comando = g_Comando + "" & VisualizzaLogoInDocumenti.CheckState.GetHashCode() & ","
            g_Comando = g_Comando + "" & Val(DecimaliPrezzo.Text) & ","
            g_Comando = g_Comando + "" & Val(DecimaliQta.Text) & ","
            g_Comando = g_Comando + "" & Val(ColoreLinea.BackColor.R) & ","
            g_Comando = g_Comando + "" & Val(ColoreLinea.BackColor.G) & ","
            g_Comando = g_Comando + "" & Val(ColoreLinea.BackColor.B) & ","
            g_Comando = g_Comando + "" + Str(ConvertiInNumero(RitenutaAccontoProposta.Text)) + ","
            g_Comando = g_Comando + "" & VisualizzaLineaInStampa.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & Val(DimensioneCarattereRagioneSocialeInStampa.Text) & ", "
            g_Comando = g_Comando + "" & Val(NumeroCopieStampaDocumento.Text) & ", "
            g_Comando = g_Comando + "'" + ConvertiInStringa(TestoPredefinitoEmail.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(StampantePredefinita.Text) + "', "
            g_Comando = g_Comando + "" & RagioneSocialeInCorsivo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & RigheInCorsivo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & Val(DimensioneCarattereRigheInStampa.Text) & ", "
            g_Comando = g_Comando + "" & RigheGrassetto.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & RagioneSocialeGrassetto.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "'" + ConvertiInStringa(FontRagioneSociale.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(FontRighe.Text) + "', "
            g_Comando = g_Comando + "" & Val(ColoreRagioneSociale.BackColor.R) & ","
            g_Comando = g_Comando + "" & Val(ColoreRagioneSociale.BackColor.G) & ","
            g_Comando = g_Comando + "" & Val(ColoreRagioneSociale.BackColor.B) & ", "
            g_Comando = g_Comando + "" & Val(ColoreRighe.BackColor.R) & ","
            g_Comando = g_Comando + "" & Val(ColoreRighe.BackColor.G) & ","
            g_Comando = g_Comando + "" & Val(ColoreRighe.BackColor.B) & ", "
            g_Comando = g_Comando + "" & VisualizzaImmagineFinePaginaInDocumenti.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & Val(DecimaliValuta.Text) & ", "
            g_Comando = g_Comando + "'" + ConvertiInStringa(DomandaRecuperoPassword.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(RispostaRecuperoPassword.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(SuggerimentoRecuperoPassword.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(FormatoNumerazioneDocumenti.Text) + "', "
            g_Comando = g_Comando + "" & IT.CheckState.GetHashCode() & ", "
            ' The checked identification option supplies the value for the
            ' NomeCodiceIdentificativoArticolo position in the column list, using the same
            ' literals as the UPDATE branch.
            If NomeCodiceIdentificativoArticoloSeriale.Checked = True Then g_Comando = g_Comando + "'Seriale', "
            If NomeCodiceIdentificativoArticoloMatricola.Checked = True Then g_Comando = g_Comando + "'Matricola', "
            If NomeCodiceIdentificativoArticoloIMEI.Checked = True Then g_Comando = g_Comando + "'IMEI', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(ClientDiPostaPredefinito.Text) + "', "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoAcquisto.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoAcquistoIvato.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita1.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita1Ivato.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita2.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita2Ivato.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita3.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita3Ivato.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita4.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita4Ivato.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita5.Checked) & ", "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(PredefinitoVendita5Ivato.Checked) & ", "
            g_Comando = g_Comando + "" & Val(DimensioneCarattereRigheDocumento.Text) & ", "
            g_Comando = g_Comando + "" & Val(DimensioneCarattereOggettoModelloSemplificato.Text) & ", "
            g_Comando = g_Comando + "" & Val(DimensioneCarattereDescrizioneModelloSemplificato.Text) & ", "
            g_Comando = g_Comando + "" & SezioneTotaliInMinuscolo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" + Str(ConvertiInNumero(PercentualeCalcoloRitenutaProposta.Text)) + ", "
            g_Comando = g_Comando + "" + Str(ConvertiInNumero(ImportoMinimoLiquidazioneIva.Text)) + ", "
            g_Comando = g_Comando + "" & IvaPerCassa.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" + Str(ConvertiInNumero(PercentualeRivalsaINPS.Text)) + ", "
            g_Comando = g_Comando + "" + Str(ConvertiInNumero(PercentualeContributoCassaPrevidenziale.Text)) + ", "
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(CodiceRigaRivalsaINPS.Text)) + "', "
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(CodiceRigaContributoCassaPrevidenziale.Text)) + "', "
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(TipoCassaFatturaPA.Text)) + "', "
            g_Comando = g_Comando + "" & AbilitaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & InserisciCassaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & AbilitaRitenutaCassaMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & InserisciINPSMacro.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & AbilitaRitenutaMacroINPS.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "" & ApplicaRitenutaATutteLeRigheMacro.CheckState.GetHashCode() & ", "
            ' This literal 0 fills the DisattivaeSollerix column, matching the fixed value written
            ' by the UPDATE branch.
            g_Comando = g_Comando + "0, "
            g_Comando = g_Comando + "'" + ConvertiInStringa(TipoAttivita.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(TipoVendita.Text) + "', "
            g_Comando = g_Comando + "" & AggiornaAutomaticamentePrezziArticoliComposti.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(PEC.Text)) + "',"
            g_Comando = g_Comando + "'" + UCase(Trim(ConvertiInStringa(CodiceUfficio.Text))) + "',"
            g_Comando = g_Comando + "" & Val(DecimaliPrezzoIngresso.Text) & ","
            g_Comando = g_Comando + "" & Val(DecimaliQtaIngresso.Text) & ", "
            g_Comando = g_Comando + "" & AbilitaGestioneEnasarco.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando + "'" + ConvertiInStringa(MetodoDiCompressioneFile.Text) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(Trim(PercorsoAlternativoClientDiPosta.Text)) + "', "
            g_Comando = g_Comando + "" & ConvertiTrueFalse(LogoFull.Checked) & ", "

            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(ClausoleRiparazioni.Text)) + "', "
            g_Comando = g_Comando + "" & InviaMailAClienteRiparazioni.Checked.GetHashCode() & ", "
            g_Comando = g_Comando + "" & PubblicaStatoRiparazione.Checked.GetHashCode() & ", "
            g_Comando = g_Comando + "'" + Trim(PulisciStringaDaCaratteriSpeciali(ConvertiInStringa(CodiceClienteFE.Text))) + "', "
            g_Comando = g_Comando + "'" + Trim(PulisciStringaDaCaratteriSpeciali(ConvertiInStringa(PasswordFE.Text))) + "', "

            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(ClausoleInterventi.Text)) + "', "
            ' This is the last value, so it has no trailing comma. The closing parenthesis is
            ' appended separately just below.
            g_Comando = g_Comando + "'" + Trim(ConvertiInStringa(EmailAziendaleRicevuteInterventi.Text)) + "' "

            g_Comando = g_Comando + ")"

        End If

        ' The reader is closed once the branch decision is made and before Comando runs the write
        ' on the same connection.
        DRNomeInfoAziendali.Close()

        ' Whichever statement was built, UPDATE or INSERT, is executed here as a non-query.
        ' Comando is then disposed.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Printer and mail client are also kept in per-machine variables whose keys are prefixed
        ' with the computer name. For example, on a computer named UFFICIO1 the key is
        ' UFFICIO1-StampantePredefinita, so each workstation can keep its own choice alongside the
        ' shared database row.
        ScriviVarString(My.Computer.Name & "-StampantePredefinita", StampantePredefinita.Text)
        ScriviVarString(My.Computer.Name & "-ClientDiPostaPredefinito", ClientDiPostaPredefinito.Text)

        ' The log entry is skipped when g_DisabilitaLogOperazioni is True. The timestamp is passed
        ' as Date.Now converted with CStr, so its format follows the current regional settings.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Configurazioni generali modificate", False)

        ' This method only raises the flag and never clears it. Other code that reads
        ' g_EseguiCopiaTabellaConfigurazioniInDBLSollerix sees it True after any successful save.
        g_EseguiCopiaTabellaConfigurazioniInDBLSollerix = True

        ' The global image flags are recomputed from the picture boxes after saving. The logo flag
        ' is True when either logo image is present, while the full-size and A5 footers each get
        ' their own flag.
        If LogoAzienda.Image IsNot Nothing Or LogoAziendaFull.Image IsNot Nothing Then
            g_EsistenzaLogoAzienda = True
        Else
            g_EsistenzaLogoAzienda = False
        End If

        If ImmagineFinePaginaDocumenti.Image IsNot Nothing Then
            g_EsistenzaImmagineFinePaginaDocumenti = True
        Else
            g_EsistenzaImmagineFinePaginaDocumenti = False
        End If

        If ImmagineFinePaginaDocumentiA5.Image IsNot Nothing Then
            g_EsistenzaImmagineFinePaginaDocumentiA5 = True
        Else
            g_EsistenzaImmagineFinePaginaDocumentiA5 = False
        End If

        ' The background loader is restarted only when at least one image exists. When every image
        ' has been removed, the worker is left as it is.
        If g_EsistenzaLogoAzienda = True Or g_EsistenzaImmagineFinePaginaDocumenti = True Or g_EsistenzaImmagineFinePaginaDocumentiA5 = True Then
            F_PrimoAvvio.BackgroundWorkerCaricaDati.CancelAsync()
            ' CancelAsync only requests cancellation, and IsBusy stays True until the worker's
            ' completion has been posted back to the UI thread. Application.DoEvents pumps
            ' messages so that can happen, and RunWorkerAsync is not called while the worker is
            ' still busy.
            Do While F_PrimoAvvio.BackgroundWorkerCaricaDati.IsBusy
                Application.DoEvents()
            Loop
            ' The worker is started again only once IsBusy is False, at which point RunWorkerAsync
            ' can be called.
            F_PrimoAvvio.BackgroundWorkerCaricaDati.RunWorkerAsync()
        End If

        ' The reservation-management option is not part of the SQL. It is saved as a 1 or 0 from
        ' Boolean.GetHashCode and also copied straight into g_GestioneImpegnato for immediate use.
        ScriviVarInteger("F_Configurazioni_AbilitaGestioneImpegnato", AbilitaGestioneImpegnato.Checked.GetHashCode())
        g_GestioneImpegnato = AbilitaGestioneImpegnato.Checked

        ' These two flags are set only here, after every write above has completed without leaving
        ' the method early.
        RegistrazioneCompletata = True
        Modificato = False

        Me.Cursor = Cursors.Default

        ' The modal F_MsgBox is the last step of the save, shown after the cursor has been
        ' restored.
        F_MsgBox.ShowDialog()

    End Sub

End Class
