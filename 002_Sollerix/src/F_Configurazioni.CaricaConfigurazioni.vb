' Fills the settings form's controls from the single configuration row whose indice is 1, read
' through the shared connection ConnessioneDB. Nullable columns get fixed fallback values in the
' Else branches. Columns read without an IsDBNull check rely on On Error Resume Next, so a failing
' assignment is skipped and that control keeps its previous content. After the reader is closed,
' the logo radio pair is derived from LogoFull, three image helpers run, and
' AbilitaGestioneImpegnato is copied from the global g_GestioneImpegnato. Those closing steps run
' whether or not the row exists.
Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    'Carica Configurazioni
    '------------------------------------------------------------------------------
    Sub CaricaConfigurazioni()

       ' Any runtime error from here to On Error GoTo 0 skips the failing statement and goes on
       ' with the next one. A DBNull or a bad conversion in one field leaves only that control
       ' unchanged, and the rest of the row still loads.
       On Error Resume Next
       
       Dim c As New OleDb.OleDbCommand
       Dim d As OleDb.OleDbDataReader
       ' The query text goes into the global g_Comando as well as into the command, so the global
       ' holds the last statement built here after the call.
       g_Comando = "Select * from TabellaConfigurazioni where indice = 1 "
       c.CommandText = g_Comando
       c.Connection = ConnessioneDB
       d = c.ExecuteReader()
       ' If the table has no row with indice 1, no control is touched and the form keeps whatever
       ' values it already had. The logo, image and impegnato steps after d.Close() still run.
       If d.HasRows Then
          d.Read()

          RagioneSociale.Text = d("RagioneSociale")
          Indirizzo.Text = d("Indirizzo")
          Cap.Text = d("Cap")
          Comune.Text = d("Comune")
          Provincia.Text = d("Provincia")
          PIva.Text = d("PIva")
          CodiceFiscale.Text = d("CodiceFiscale")
          Nazione.Text = d("Nazione")
          Riga1.Text = d("Riga1")
          Riga2.Text = d("Riga2")
          Riga3.Text = d("Riga3")
          PasswordProgramma.Text = d("PasswordProgramma")
          ' The confirmation box is filled with the same stored password, so both boxes start out
          ' equal.
          ConfermaPasswordProgramma.Text = d("PasswordProgramma")
         
          ' These four checkboxes take the stored number directly as a CheckState (0 Unchecked, 1
          ' Checked, 2 Indeterminate). They have no IsDBNull guard, so a null value fails the
          ' assignment and the checkbox keeps its previous state.
          VisualizzaIntestazioneInStampa.CheckState = d("VisualizzaIntestazioneInStampa")
          VisualizzaLogoInStampa.CheckState = d("VisualizzaLogoInStampa")
          VisualizzaLogoInDocumenti.CheckState = d("VisualizzaLogoInDocumenti")
          VisualizzaImmagineFinePaginaInDocumenti.CheckState = d("VisualizzaImmagineFinePaginaInDocumenti")

          ' The decimal-count boxes are left empty on null rather than given a number.
          If Not IsDBNull(d("DecimaliPrezzo")) Then
             DecimaliPrezzo.Text = d("DecimaliPrezzo")
          Else
             DecimaliPrezzo.Text = ""
          End If

          If Not IsDBNull(d("DecimaliQta")) Then
             DecimaliQta.Text = d("DecimaliQta")
          Else
             DecimaliQta.Text = ""
          End If

          ' Only the R component is tested for null; G and B are assumed present whenever R is.
          ' When R is null the line colour falls back to Color.FromArgb(0, 0, 192), a blue with
          ' red 0, green 0 and blue 192.
          If Not (IsDBNull(d("ColoreLineaIntestazioneR"))) Then
             ColoreLinea.BackColor = Color.FromArgb(d("ColoreLineaIntestazioneR"), d("ColoreLineaIntestazioneG"), d("ColoreLineaIntestazioneB"))
          Else
             ColoreLinea.BackColor = Color.FromArgb(0, 0, 192)
          End If

          If Not IsDBNull(d("RitenutaAccontoProposta")) Then
             RitenutaAccontoProposta.Text = d("RitenutaAccontoProposta")
          Else
             RitenutaAccontoProposta.Text = ""
          End If

          ' A stored withholding value of zero is shown as an empty box. For example, 0 read from
          ' the column becomes "0" after the assignment above and is then blanked, so zero and
          ' null look the same on screen.
          If RitenutaAccontoProposta.Text = "0" Then RitenutaAccontoProposta.Text = ""

          If Not IsDBNull(d("VisualizzaLineaInStampa")) Then
             VisualizzaLineaInStampa.CheckState = d("VisualizzaLineaInStampa")
          Else
             VisualizzaLineaInStampa.CheckState = CheckState.Unchecked
          End If

          
          ' Font-size boxes fall back to fixed defaults on null: 16 for the company name here, and
          ' 9 for the row and document sizes further down.
          If Not IsDBNull(d("DimensioneCarattereRagioneSocialeInStampa")) Then
             DimensioneCarattereRagioneSocialeInStampa.Text = d("DimensioneCarattereRagioneSocialeInStampa")
          Else
             DimensioneCarattereRagioneSocialeInStampa.Text = "16"
          End If

          ' With no stored copy count, the box shows 1.
          If Not IsDBNull(d("NumeroCopieStampaDocumento")) Then
             NumeroCopieStampaDocumento.Text = d("NumeroCopieStampaDocumento")
          Else
             NumeroCopieStampaDocumento.Text = "1"
          End If

          If Not IsDBNull(d("TestoPredefinitoEmail")) Then
             TestoPredefinitoEmail.Text = d("TestoPredefinitoEmail")
          Else
             TestoPredefinitoEmail.Text = ""
          End If

          If Not IsDBNull(d("StampantePredefinita")) Then
             StampantePredefinita.Text = d("StampantePredefinita")
          Else
             StampantePredefinita.Text = ""
          End If

          If Not IsDBNull(d("RagioneSocialeInCorsivo")) Then
             RagioneSocialeInCorsivo.CheckState = d("RagioneSocialeInCorsivo")
          Else
             RagioneSocialeInCorsivo.CheckState = CheckState.Unchecked
          End If

          If Not IsDBNull(d("RigheInCorsivo")) Then
             RigheInCorsivo.CheckState = d("RigheInCorsivo")
          Else
             RigheInCorsivo.CheckState = CheckState.Unchecked
          End If

          If Not IsDBNull(d("DimensioneCarattereRigheInStampa")) Then
             DimensioneCarattereRigheInStampa.Text = d("DimensioneCarattereRigheInStampa")
          Else
             DimensioneCarattereRigheInStampa.Text = "9"
          End If

          ' From here to DecimaliValuta, the columns are read without null checks; each failing
          ' line is skipped on its own through On Error Resume Next. Both Color.FromArgb calls
          ' need all three components to be present and each in the range 0 to 255.
          RigheGrassetto.CheckState = d("RigheGrassetto")
          RagioneSocialeGrassetto.CheckState = d("RagioneSocialeGrassetto")
          FontRagioneSociale.Text = d("FontRagioneSociale")
          FontRighe.Text = d("FontRighe")
          ColoreRagioneSociale.BackColor = Color.FromArgb(d("ColoreRagioneSocialeR"), d("ColoreRagioneSocialeG"), d("ColoreRagioneSocialeB"))
          ColoreRighe.BackColor = Color.FromArgb(d("ColoreRigheR"), d("ColoreRigheG"), d("ColoreRigheB"))
          DecimaliValuta.Text = d("DecimaliValuta")


          If Not IsDBNull(d("DomandaRecuperoPassword")) Then
             DomandaRecuperoPassword.Text = d("DomandaRecuperoPassword")
          Else
             DomandaRecuperoPassword.Text = ""
          End If
          If Not IsDBNull(d("RispostaRecuperoPassword")) Then
             RispostaRecuperoPassword.Text = d("RispostaRecuperoPassword")
          Else
             RispostaRecuperoPassword.Text = ""
          End If
          If Not IsDBNull(d("SuggerimentoRecuperoPassword")) Then
             SuggerimentoRecuperoPassword.Text = d("SuggerimentoRecuperoPassword")
          Else
             SuggerimentoRecuperoPassword.Text = ""
          End If

          ' FormatoNumerazioneDocumenti is also unguarded, unlike the IT flag that follows it.
          FormatoNumerazioneDocumenti.Text = d("FormatoNumerazioneDocumenti")
          If Not IsDBNull(d("IT")) Then
             IT.CheckState = d("IT")
          Else
             IT.CheckState = CheckState.Unchecked
          End If

          ' The three Ifs are independent string comparisons against Seriale, Matricola and IMEI;
          ' each one that matches sets its own button and clears the other two. A non-null value
          ' that matches none of the three leaves all three buttons as they were.
          If Not IsDBNull(d("NomeCodiceIdentificativoArticolo")) Then
             If d("NomeCodiceIdentificativoArticolo") = "Seriale" Then
                NomeCodiceIdentificativoArticoloSeriale.Checked = True
                NomeCodiceIdentificativoArticoloIMEI.Checked = False
                NomeCodiceIdentificativoArticoloMatricola.Checked = False
             End If
             If d("NomeCodiceIdentificativoArticolo") = "Matricola" Then
                NomeCodiceIdentificativoArticoloMatricola.Checked = True
                NomeCodiceIdentificativoArticoloSeriale.Checked = False
                NomeCodiceIdentificativoArticoloIMEI.Checked = False
             End If
             If d("NomeCodiceIdentificativoArticolo") = "IMEI" Then
                NomeCodiceIdentificativoArticoloIMEI.Checked = True
                NomeCodiceIdentificativoArticoloMatricola.Checked = False
                NomeCodiceIdentificativoArticoloSeriale.Checked = False
             End If
          Else
             ' On null, only the Seriale button is set; the Matricola and IMEI buttons are not
             ' cleared here.
             NomeCodiceIdentificativoArticoloSeriale.Checked = True
          End If

          If Not IsDBNull(d("ClientDiPostaPredefinito")) Then
             ClientDiPostaPredefinito.Text = d("ClientDiPostaPredefinito")
          Else
             ClientDiPostaPredefinito.Text = ""
          End If

          ' Converti10's result is assigned straight to Checked for each purchase and sales price
          ' option, without a null test. The sales options come in five pairs, one plain and one
          ' VAT-inclusive ("Ivato").
          PredefinitoAcquisto.Checked = Converti10(d("PredefinitoAcquisto"))
          PredefinitoAcquistoIvato.Checked = Converti10(d("PredefinitoAcquistoIvato"))

          PredefinitoVendita1.Checked = Converti10(d("PredefinitoVendita1"))
          PredefinitoVendita1Ivato.Checked = Converti10(d("PredefinitoVendita1Ivato"))
          PredefinitoVendita2.Checked = Converti10(d("PredefinitoVendita2"))
          PredefinitoVendita2Ivato.Checked = Converti10(d("PredefinitoVendita2Ivato"))
          PredefinitoVendita3.Checked = Converti10(d("PredefinitoVendita3"))
          PredefinitoVendita3Ivato.Checked = Converti10(d("PredefinitoVendita3Ivato"))
          PredefinitoVendita4.Checked = Converti10(d("PredefinitoVendita4"))
          PredefinitoVendita4Ivato.Checked = Converti10(d("PredefinitoVendita4Ivato"))
          PredefinitoVendita5.Checked = Converti10(d("PredefinitoVendita5"))
          PredefinitoVendita5Ivato.Checked = Converti10(d("PredefinitoVendita5Ivato"))

          If Not IsDBNull(d("DimensioneCarattereRigheDocumento")) Then
             DimensioneCarattereRigheDocumento.Text = d("DimensioneCarattereRigheDocumento")
          Else
             DimensioneCarattereRigheDocumento.Text = "9"
          End If

          If Not IsDBNull(d("DimensioneCarattereOggettoModelloSemplificato")) Then
             DimensioneCarattereOggettoModelloSemplificato.Text = d("DimensioneCarattereOggettoModelloSemplificato")
          Else
             DimensioneCarattereOggettoModelloSemplificato.Text = "9"
          End If

          If Not IsDBNull(d("DimensioneCarattereDescrizioneModelloSemplificato")) Then
             DimensioneCarattereDescrizioneModelloSemplificato.Text = d("DimensioneCarattereDescrizioneModelloSemplificato")
          Else
             DimensioneCarattereDescrizioneModelloSemplificato.Text = "9"
          End If

          If Not IsDBNull(d("SezioneTotaliInMinuscolo")) Then
             SezioneTotaliInMinuscolo.CheckState = d("SezioneTotaliInMinuscolo")
          Else
             SezioneTotaliInMinuscolo.CheckState = CheckState.Unchecked
          End If

          ' A null percentage shows as 100.
          If Not IsDBNull(d("PercentualeCalcoloRitenutaProposta")) Then
             PercentualeCalcoloRitenutaProposta.Text = d("PercentualeCalcoloRitenutaProposta")
          Else
             PercentualeCalcoloRitenutaProposta.Text = "100"
          End If

          ' The minimum VAT settlement amount is formatted with g_DecimaliValuta decimals, so it
          ' depends on that global being set before this runs. With 2 decimals, 25.5 is shown with
          ' two digits after the separator, and the separator comes from the current culture. The
          ' null fallback "0,00" is fixed text with a comma, whatever the culture.
          If Not IsDBNull(d("ImportoMinimoLiquidazioneIva")) Then
             ImportoMinimoLiquidazioneIva.Text = FormatNumber(d("ImportoMinimoLiquidazioneIva"), g_DecimaliValuta)
          Else
             ImportoMinimoLiquidazioneIva.Text = "0,00"
          End If

          If Not IsDBNull(d("IvaPerCassa")) Then
             IvaPerCassa.Checked = Converti10(d("IvaPerCassa"))
          Else
             IvaPerCassa.Checked = False
          End If

          If Not IsDBNull(d("PercentualeRivalsaINPS")) Then
             PercentualeRivalsaINPS.Text = d("PercentualeRivalsaINPS")
          Else
             PercentualeRivalsaINPS.Text = "0"
          End If

          If Not IsDBNull(d("PercentualeContributoCassaPrevidenziale")) Then
             PercentualeContributoCassaPrevidenziale.Text = d("PercentualeContributoCassaPrevidenziale")
          Else
             PercentualeContributoCassaPrevidenziale.Text = "0"
          End If

          ' The default row codes #RI and #CC are shown when no code is stored.
          If Not IsDBNull(d("CodiceRigaRivalsaINPS")) Then
             CodiceRigaRivalsaINPS.Text = d("CodiceRigaRivalsaINPS")
          Else
             CodiceRigaRivalsaINPS.Text = "#RI"
          End If

          If Not IsDBNull(d("CodiceRigaContributoCassaPrevidenziale")) Then
             CodiceRigaContributoCassaPrevidenziale.Text = d("CodiceRigaContributoCassaPrevidenziale")
          Else
             CodiceRigaContributoCassaPrevidenziale.Text = "#CC"
          End If

          If Not IsDBNull(d("TipoCassaFatturaPA")) Then
             TipoCassaFatturaPA.Text = d("TipoCassaFatturaPA")
          Else
             TipoCassaFatturaPA.Text = ""
          End If

          ' The macro options all follow the same pattern: Converti10 on a non-null value, and
          ' unchecked on null.
          If Not IsDBNull(d("AbilitaMacro")) Then
             AbilitaMacro.Checked = Converti10(d("AbilitaMacro"))
          Else
             AbilitaMacro.Checked = False
          End If

          If Not IsDBNull(d("InserisciCassaMacro")) Then
             InserisciCassaMacro.Checked = Converti10(d("InserisciCassaMacro"))
          Else
             InserisciCassaMacro.Checked = False
          End If

          If Not IsDBNull(d("AbilitaRitenutaCassaMacro")) Then
             AbilitaRitenutaCassaMacro.Checked = Converti10(d("AbilitaRitenutaCassaMacro"))
          Else
             AbilitaRitenutaCassaMacro.Checked = False
          End If

          If Not IsDBNull(d("InserisciINPSMacro")) Then
             InserisciINPSMacro.Checked = Converti10(d("InserisciINPSMacro"))
          Else
             InserisciINPSMacro.Checked = False
          End If

          If Not IsDBNull(d("AbilitaRitenutaMacroINPS")) Then
             AbilitaRitenutaMacroINPS.Checked = Converti10(d("AbilitaRitenutaMacroINPS"))
          Else
             AbilitaRitenutaMacroINPS.Checked = False
          End If

          If Not IsDBNull(d("ApplicaRitenutaATutteLeRigheMacro")) Then
             ApplicaRitenutaATutteLeRigheMacro.Checked = Converti10(d("ApplicaRitenutaATutteLeRigheMacro"))
          Else
             ApplicaRitenutaATutteLeRigheMacro.Checked = False
          End If


          ' This checkbox is not read from the row; every load sets it to unchecked.
          DisattivaeSollerix.Checked = False

          If Not IsDBNull(d("TipoAttivita")) Then
             TipoAttivita.Text = d("TipoAttivita")
          Else
             TipoAttivita.Text = ""
          End If

          If Not IsDBNull(d("TipoVendita")) Then
             TipoVendita.Text = d("TipoVendita")
          Else
             TipoVendita.Text = ""
          End If

          If Not IsDBNull(d("AggiornaAutomaticamentePrezziArticoliComposti")) Then
             AggiornaAutomaticamentePrezziArticoliComposti.Checked = Converti10(d("AggiornaAutomaticamentePrezziArticoliComposti"))
          Else
             AggiornaAutomaticamentePrezziArticoliComposti.Checked = False
          End If

          If Not IsDBNull(d("PEC")) Then
             PEC.Text = d("PEC")
          Else
             PEC.Text = ""
          End If

          If Not IsDBNull(d("CodiceUfficio")) Then
             CodiceUfficio.Text = d("CodiceUfficio")
          Else
             CodiceUfficio.Text = ""
          End If

          If Not IsDBNull(d("DecimaliPrezzoIngresso")) Then
             DecimaliPrezzoIngresso.Text = d("DecimaliPrezzoIngresso")
          Else
             DecimaliPrezzoIngresso.Text = ""
          End If

          If Not IsDBNull(d("DecimaliQtaIngresso")) Then
             DecimaliQtaIngresso.Text = d("DecimaliQtaIngresso")
          Else
             DecimaliQtaIngresso.Text = ""
          End If

          If Not IsDBNull(d("AbilitaGestioneEnasarco")) Then
             AbilitaGestioneEnasarco.Checked = Converti10(d("AbilitaGestioneEnasarco"))
          Else
             AbilitaGestioneEnasarco.Checked = False
          End If

          ' With no stored method, the compression choice shows the text "Zip - Windows".
          If Not IsDBNull(d("MetodoDiCompressioneFile")) Then
             MetodoDiCompressioneFile.Text = d("MetodoDiCompressioneFile")
          Else
             MetodoDiCompressioneFile.Text = "Zip - Windows"
          End If

          If Not IsDBNull(d("PercorsoAlternativoClientDiPosta")) Then
             PercorsoAlternativoClientDiPosta.Text = d("PercorsoAlternativoClientDiPosta")
          Else
             PercorsoAlternativoClientDiPosta.Text = ""
          End If

          ' LogoFull is loaded here and decides the LogoStandard state after the reader is closed.
          If Not IsDBNull(d("LogoFull")) Then
             LogoFull.Checked = Converti10(d("LogoFull"))
          Else
             LogoFull.Checked = False
          End If

          If Not IsDBNull(d("ClausoleRiparazioni")) Then
             ClausoleRiparazioni.Text = d("ClausoleRiparazioni")
          Else
             ClausoleRiparazioni.Text = ""
          End If

          If Not IsDBNull(d("InviaMailAClienteRiparazioni")) Then
             InviaMailAClienteRiparazioni.Checked = Converti10(d("InviaMailAClienteRiparazioni"))
          Else
             InviaMailAClienteRiparazioni.Checked = False
          End If

          If Not IsDBNull(d("PubblicaStatoRiparazione")) Then
             PubblicaStatoRiparazione.Checked = Converti10(d("PubblicaStatoRiparazione"))
          Else
             PubblicaStatoRiparazione.Checked = False
          End If

          ' The column is UtenteFE, but it fills the CodiceClienteFE control. Any code that saves
          ' this field must use the same column name.
          If Not IsDBNull(d("UtenteFE")) Then
             CodiceClienteFE.Text = d("UtenteFE")
          Else
             CodiceClienteFE.Text = ""
          End If

          If Not IsDBNull(d("PasswordFE")) Then
             PasswordFE.Text = d("PasswordFE")
          Else
             PasswordFE.Text = ""
          End If

          If Not IsDBNull(d("ClausoleInterventi")) Then
             ClausoleInterventi.Text = d("ClausoleInterventi")
          Else
             ClausoleInterventi.Text = ""
          End If

          If Not IsDBNull(d("EmailAziendaleRicevuteInterventi")) Then
             EmailAziendaleRicevuteInterventi.Text = d("EmailAziendaleRicevuteInterventi")
          Else
             EmailAziendaleRicevuteInterventi.Text = ""
          End If

       End If

       ' Closing the reader frees the shared connection before the image helpers below run. If
       ' ExecuteReader failed, d is Nothing; this call then errors and is skipped under On Error
       ' Resume Next.
       d.Close()

       ' LogoStandard is always the opposite of LogoFull. This runs even when no row was read,
       ' using whatever state LogoFull already had.
       If LogoFull.Checked Then
          LogoStandard.Checked = False
       Else
          LogoStandard.Checked = True
       End If

       ' The three image helpers are called in this order after the reader is closed. Their own
       ' behaviour comes from their code, not from this routine.
       CaricaImmagine()
       CaricaImmagineFinePaginaDocumenti()
       CaricaImmagineFinePaginaDocumentiA5()

       ' This option comes from the global g_GestioneImpegnato, not from TabellaConfigurazioni.
       AbilitaGestioneImpegnato.Checked = g_GestioneImpegnato

       ' This turns off the Resume Next handler, so errors after this point are no longer skipped
       ' silently.
       On Error GoTo 0

    End Sub

End Class
