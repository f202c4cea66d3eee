' Loads the program's configuration from the database into module-level globals and lookup arrays,
' so that the rest of the application can read settings without querying again. One OleDbCommand
' on ConnessioneDB is reused for a chain of queries: the configuration row, the default document
' type, the generic customer, active VAT codes, units of measure, the TabellaConfigurazioniMF
' flag, warehouses and document lot settings. Each reader is closed before the next query runs.
' Between queries the routine derives values such as number format strings and license state,
' mixes in per-machine settings read through LeggiVarString and LeggiVarInteger, and calls the
' other loaders for banks, wordings, payments and field names. Several steps depend on globals set
' earlier in the same call, so the order of the sections matters.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Reflection.Emit
Imports Newtonsoft.Json
Imports System.Math

Partial Module FunzioniGenerali


    ''' <summary>
    ''' Each call overwrites the globals it reaches. Fields assigned only when their column is not
    ''' null, such as RagioneSociale, Indirizzo or TipoAttivita, keep their earlier value when the
    ''' column is null. If the configuration table returns no rows, none of the configuration
    ''' globals are touched, but the format strings further down are still derived from whatever
    ''' decimal counts the globals already hold.
    ''' </summary>
    Public Sub CaricaParametri()

        Dim Comando As New OleDbCommand()
        Dim Lettore As OleDbDataReader
        ' Set to True when either electronic-invoice credential column is null. It is checked only
        ' at the very end, so CopiaCredenzialiFEInConfigurazioni runs after all other loading.
        Dim SalvaCodiceCliente As Boolean = False

        ' Row counter for the array loaders below. It restarts at 1 for each table, so every array
        ' is filled from position 1. After a loop it holds one more than the number of rows read.
        Dim Indice As Integer
        Dim Cerca As String

        Cerca = "Select * from TabellaConfigurazioni where indice > 0"

        Comando.CommandText = Cerca
        ' The same command object and connection serve every query in this routine; only
        ' CommandText changes between them.
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader()

        ' Only the first row the reader returns is read; any further rows in TabellaConfigurazioni
        ' are ignored.
        If Lettore.HasRows = True Then
            Lettore.Read()
            If IsDBNull(Lettore("DecimaliPrezzo")) = False Then
                g_DecimaliPrezzo = Lettore("DecimaliPrezzo")
            Else
                ' A null decimal count becomes 0, which later selects the format string with no
                ' decimal part.
                g_DecimaliPrezzo = 0
            End If

            If IsDBNull(Lettore("DecimaliQta")) = False Then
                g_DecimaliQta = Lettore("DecimaliQta")
            Else
                g_DecimaliQta = 0
            End If

            If IsDBNull(Lettore("RitenutaAccontoProposta")) = False Then
                g_RitenutaAccontoProposta = Lettore("RitenutaAccontoProposta")
            Else
                g_RitenutaAccontoProposta = 0
            End If

            ' The header counts as not configured while either field still holds its placeholder
            ' text. A null column becomes an empty string through ToString and so does not match
            ' the placeholder. Or does not short-circuit, so both fields are read.
            If Lettore("PIva").ToString() = "P.Iva..." Or Lettore("RagioneSociale").ToString() = "Ragione Sociale..." Then
                g_IntestazioneConfigurata = False
            Else
                g_IntestazioneConfigurata = True
            End If

            If IsDBNull(Lettore("NumeroCopieStampaDocumento")) = False Then
                g_NumeroCopieStampaDocumento = Lettore("NumeroCopieStampaDocumento")
            Else
                ' One copy is printed when no count is stored.
                g_NumeroCopieStampaDocumento = 1
            End If

            If IsDBNull(Lettore("TestoPredefinitoEmail")) = False Then
                g_TestoEmail = Lettore("TestoPredefinitoEmail")
            Else
                g_TestoEmail = ""
            End If

            ' The default printer is stored per machine: the key carries the computer name as a
            ' prefix, so each workstation keeps its own value. It is read from that store, not
            ' from the configuration row.
            g_StampantePredefinita = LeggiVarString(My.Computer.Name & "-StampantePredefinita")


            If IsDBNull(Lettore("DecimaliValuta")) = False Then
                g_DecimaliValuta = Lettore("DecimaliValuta")
            Else
                g_DecimaliValuta = 0
            End If

            ' There is no else branch, so a null creation date leaves g_DataCreazioneDatabase as
            ' it was.
            If IsDBNull(Lettore("DataCreazioneDatabase")) = False Then
                g_DataCreazioneDatabase = Lettore("DataCreazioneDatabase")
            End If


            g_FormatoNumerazioneDocumenti = Lettore("FormatoNumerazioneDocumenti")

            If IsDBNull(Lettore("IT")) = False Then

                ' Only the stored value 1 sets the flag; 0, any other number and null all give
                ' False. The same rule applies to SezioneTotaliInMinuscolo, IvaPerCassa and
                ' AccettazionePrivacyPolicy below.
                If Lettore("IT") = 1 Then
                    g_PIvaConIT = True
                Else
                    g_PIvaConIT = False
                End If
            Else
                g_PIvaConIT = False
            End If

            If IsDBNull(Lettore("PIva")) = False Then

                ' Stored without leading and trailing spaces; the fiscal code below is handled the
                ' same way.
                g_PartitaIvaInseritaInConfigurazioni = Trim(Lettore("PIva"))
            Else
                g_PartitaIvaInseritaInConfigurazioni = ""
            End If

            If IsDBNull(Lettore("CodiceFiscale")) = False Then

                g_CodiceFiscaleInseritoInConfigurazioni = Trim(Lettore("CodiceFiscale"))
            Else
                g_CodiceFiscaleInseritoInConfigurazioni = ""
            End If

            g_NomeCodiceIdentificativoArticolo = Lettore("NomeCodiceIdentificativoArticolo")

            If IsDBNull(Lettore("Provincia")) = False Then
                g_ProvinciaInseritaInConfigurazioni = Lettore("Provincia")
            Else
                g_ProvinciaInseritaInConfigurazioni = ""
            End If
            If IsDBNull(Lettore("CodiceIdentificativoDB")) = False Then
                g_CodiceIdentificativoDB = Lettore("CodiceIdentificativoDB")
            Else
                g_CodiceIdentificativoDB = ""
            End If

            If IsDBNull(Lettore("DataInizioPrimaNota")) = False Then
                g_DataInizioPrimaNota = Lettore("DataInizioPrimaNota")
            End If

            ' The header fields from here down to Riga3 have no else branch, so a null column
            ' leaves the matching global unchanged.
            If IsDBNull(Lettore("RagioneSociale")) = False Then

                g_RagioneSocialeInseritaInConfigurazioni = Lettore("RagioneSociale")
            End If

            If IsDBNull(Lettore("Indirizzo")) = False Then

                g_IndirizzoInseritoInConfigurazioni = Lettore("Indirizzo")
            End If

            If IsDBNull(Lettore("Cap")) = False Then

                g_CapInseritoInConfigurazioni = Lettore("Cap")
            End If

            If IsDBNull(Lettore("Comune")) = False Then

                g_ComuneInseritoInConfigurazioni = Lettore("Comune")
            End If

            If IsDBNull(Lettore("Nazione")) = False Then

                g_NazioneInseritoInConfigurazioni = Lettore("Nazione")
            End If

            If IsDBNull(Lettore("Riga1")) = False Then

                g_Riga1InseritoInConfigurazioni = Lettore("Riga1")
            End If

            If IsDBNull(Lettore("Riga2")) = False Then

                g_Riga2InseritoInConfigurazioni = Lettore("Riga2")
            End If

            If IsDBNull(Lettore("Riga3")) = False Then

                g_Riga3InseritoInConfigurazioni = Lettore("Riga3")
            End If

            If IsDBNull(Lettore("VisualizzaLogoInDocumenti")) = False Then

                g_VisualizzaLogoInStampaDocumenti = Converti10(Lettore("VisualizzaLogoInDocumenti"))
            Else
                g_VisualizzaLogoInStampaDocumenti = False
            End If

            If IsDBNull(Lettore("VisualizzaImmagineFinePaginaInDocumenti")) = False Then

                g_VisualizzaImmagineFinePaginaInDocumenti = Converti10(Lettore("VisualizzaImmagineFinePaginaInDocumenti"))
            Else
                g_VisualizzaImmagineFinePaginaInDocumenti = False
            End If

            If IsDBNull(Lettore("TipoAttivita")) = False Then

                g_TipoAttivita = Lettore("TipoAttivita")
            End If

            If IsDBNull(Lettore("TipoVendita")) = False Then

                g_TipoVendita = Lettore("TipoVendita")
            End If

            ' The per-machine value takes precedence. The database column is used only when
            ' LeggiVarString returns an empty string for this computer.
            g_ClientDiPostaPredefinito = LeggiVarString(My.Computer.Name & "-ClientDiPostaPredefinito")

            If g_ClientDiPostaPredefinito = "" Then

                If IsDBNull(Lettore("ClientDiPostaPredefinito")) = False Then
                    g_ClientDiPostaPredefinito = Lettore("ClientDiPostaPredefinito")
                Else
                    g_ClientDiPostaPredefinito = ""
                End If
            End If

            ' Only the PredefinitoAcquisto column decides between the two branches. When it is
            ' null, all six plain flags become True and all six Ivato flags become False. When it
            ' holds a value, all twelve columns are read through Converti10.
            If IsDBNull(Lettore("PredefinitoAcquisto")) Then
                g_PredefinitoAcquisto = True
                g_PredefinitoAcquistoIvato = False
                g_PredefinitoVendita1 = True
                g_PredefinitoVendita1Ivato = False
                g_PredefinitoVendita2 = True
                g_PredefinitoVendita2Ivato = False
                g_PredefinitoVendita3 = True
                g_PredefinitoVendita3Ivato = False
                g_PredefinitoVendita4 = True
                g_PredefinitoVendita4Ivato = False
                g_PredefinitoVendita5 = True
                g_PredefinitoVendita5Ivato = False
            Else
                g_PredefinitoAcquisto = Converti10(Lettore("PredefinitoAcquisto"))
                g_PredefinitoAcquistoIvato = Converti10(Lettore("PredefinitoAcquistoIvato"))
                g_PredefinitoVendita1 = Converti10(Lettore("PredefinitoVendita1"))
                g_PredefinitoVendita1Ivato = Converti10(Lettore("PredefinitoVendita1Ivato"))
                g_PredefinitoVendita2 = Converti10(Lettore("PredefinitoVendita2"))
                g_PredefinitoVendita2Ivato = Converti10(Lettore("PredefinitoVendita2Ivato"))
                g_PredefinitoVendita3 = Converti10(Lettore("PredefinitoVendita3"))
                g_PredefinitoVendita3Ivato = Converti10(Lettore("PredefinitoVendita3Ivato"))
                g_PredefinitoVendita4 = Converti10(Lettore("PredefinitoVendita4"))
                g_PredefinitoVendita4Ivato = Converti10(Lettore("PredefinitoVendita4Ivato"))
                g_PredefinitoVendita5 = Converti10(Lettore("PredefinitoVendita5"))
                g_PredefinitoVendita5Ivato = Converti10(Lettore("PredefinitoVendita5Ivato"))
            End If

            If IsDBNull(Lettore("DimensioneCarattereRigheDocumento")) = False Then
                g_DimensioneCarattereRigheDocumento = Lettore("DimensioneCarattereRigheDocumento")
            Else
                ' Font sizes fall back to 9 when not stored; the two simplified-model sizes below
                ' use the same default.
                g_DimensioneCarattereRigheDocumento = 9
            End If

            If IsDBNull(Lettore("DimensioneCarattereOggettoModelloSemplificato")) = False Then
                g_DimensioneCarattereOggettoModelloSemplificato = Lettore("DimensioneCarattereOggettoModelloSemplificato")
            Else
                g_DimensioneCarattereOggettoModelloSemplificato = 9
            End If


            If IsDBNull(Lettore("DimensioneCarattereDescrizioneModelloSemplificato")) = False Then
                g_DimensioneCarattereDescrizioneModelloSemplificato = Lettore("DimensioneCarattereDescrizioneModelloSemplificato")
            Else
                g_DimensioneCarattereDescrizioneModelloSemplificato = 9
            End If

            If IsDBNull(Lettore("SezioneTotaliInMinuscolo")) = False Then

                If Lettore("SezioneTotaliInMinuscolo") = 1 Then
                    g_SezioneTotaliInMinuscolo = True
                Else
                    g_SezioneTotaliInMinuscolo = False
                End If
            Else
                g_SezioneTotaliInMinuscolo = False
            End If

            If IsDBNull(Lettore("PercentualeCalcoloRitenutaProposta")) = False Then


                ' Zero, a negative value or null all give 100. For example, 0 gives 100, 20 stays
                ' 20 and -5 gives 100.
                If Lettore("PercentualeCalcoloRitenutaProposta") <= 0 Then
                    g_PercentualeCalcoloRitenutaProposta = 100
                Else
                    g_PercentualeCalcoloRitenutaProposta = Lettore("PercentualeCalcoloRitenutaProposta")
                End If
            Else
                g_PercentualeCalcoloRitenutaProposta = 100
            End If

            If IsDBNull(Lettore("ImportoMinimoLiquidazioneIva")) = False Then


                ' Negative amounts and null are both set to 0. For example, -50 gives 0 and 25.82
                ' stays 25.82.
                If Lettore("ImportoMinimoLiquidazioneIva") <= 0 Then
                    g_ImportoMinimoLiquidazioneIva = 0
                Else
                    g_ImportoMinimoLiquidazioneIva = Lettore("ImportoMinimoLiquidazioneIva")
                End If
            Else
                g_ImportoMinimoLiquidazioneIva = 0
            End If

            If IsDBNull(Lettore("IvaPerCassa")) = False Then

                If Lettore("IvaPerCassa") = 1 Then
                    g_IvaPerCassa = True
                Else
                    g_IvaPerCassa = False
                End If
            Else
                g_IvaPerCassa = False
            End If


            ' The expiry is kept as read, or as an empty string when null. g_StatoLicenza further
            ' down is derived from the same column.
            If IsDBNull(Lettore("DataScadenzaCodiceDiRimozionePubblicita")) = False Then
                g_DataScadenzaLicenzaInDB = Lettore("DataScadenzaCodiceDiRimozionePubblicita")
            Else
                g_DataScadenzaLicenzaInDB = ""
            End If

            If IsDBNull(Lettore("CodiceRimozionePubblicita")) = False Then
                g_CodiceLicenzaInDB = Lettore("CodiceRimozionePubblicita")
            Else
                g_CodiceLicenzaInDB = ""
            End If

            If IsDBNull(Lettore("PercentualeRivalsaINPS")) = False Then
                g_PercentualeRivalsaINPS = Lettore("PercentualeRivalsaINPS")
            Else
                g_PercentualeRivalsaINPS = 0
            End If

            If IsDBNull(Lettore("PercentualeContributoCassaPrevidenziale")) = False Then
                g_PercentualeContributoCassaPrevidenziale = Lettore("PercentualeContributoCassaPrevidenziale")
            Else
                g_PercentualeContributoCassaPrevidenziale = 0
            End If


            ' These codes are used only when the table stores none; a stored code always replaces
            ' them.
            If IsDBNull(Lettore("CodiceRigaRivalsaINPS")) = False Then
                g_CodiceRigaRivalsaINPS = Lettore("CodiceRigaRivalsaINPS")
            Else
                g_CodiceRigaRivalsaINPS = "#RI"
            End If

            If IsDBNull(Lettore("CodiceRigaContributoCassaPrevidenziale")) = False Then
                g_CodiceRigaContributoCassaPrevidenziale = Lettore("CodiceRigaContributoCassaPrevidenziale")
            Else
                g_CodiceRigaContributoCassaPrevidenziale = "#CC"
            End If

            If IsDBNull(Lettore("TipoCassaFatturaPA")) = False Then
                g_TipoCassaFatturaPA = Lettore("TipoCassaFatturaPA")
            Else
                g_TipoCassaFatturaPA = ""
            End If

            ' The macro flags from here down all default to False when their column is null.
            If IsDBNull(Lettore("AbilitaMacro")) = False Then
                g_AbilitaMacro = Converti10(Lettore("AbilitaMacro"))
            Else
                g_AbilitaMacro = False
            End If

            If IsDBNull(Lettore("InserisciCassaMacro")) = False Then
                g_InserisciCassaMacro = Converti10(Lettore("InserisciCassaMacro"))
            Else
                g_InserisciCassaMacro = False
            End If

            If IsDBNull(Lettore("AbilitaRitenutaCassaMacro")) = False Then
                g_AbilitaRitenutaCassaMacro = Converti10(Lettore("AbilitaRitenutaCassaMacro"))
            Else
                g_AbilitaRitenutaCassaMacro = False
            End If

            If IsDBNull(Lettore("InserisciINPSMacro")) = False Then
                g_InserisciINPSMacro = Converti10(Lettore("InserisciINPSMacro"))
            Else
                g_InserisciINPSMacro = False
            End If


            If IsDBNull(Lettore("AbilitaRitenutaMacroINPS")) = False Then
                g_AbilitaRitenutaMacroINPS = Converti10(Lettore("AbilitaRitenutaMacroINPS"))
            Else
                g_AbilitaRitenutaMacroINPS = False
            End If

            If IsDBNull(Lettore("ApplicaRitenutaATutteLeRigheMacro")) = False Then
                g_ApplicaRitenutaATutteLeRigheMacro = Converti10(Lettore("ApplicaRitenutaATutteLeRigheMacro"))
            Else
                g_ApplicaRitenutaATutteLeRigheMacro = False
            End If

            If IsDBNull(Lettore("PIvaUltimaAttivazione")) = False Then
                g_PIvaUltimaAttivazione = Lettore("PIvaUltimaAttivazione")
            Else
                g_PIvaUltimaAttivazione = ""
            End If


            ' A null expiry gives "NonPresente"; otherwise today's date is compared with the
            ' stored expiry date.
            If IsDBNull(Lettore("DataScadenzaCodiceDiRimozionePubblicita")) = False Then

                ' DateValue on both sides drops any time part, so the comparison is by calendar
                ' day. For an expiry day D, the state is "Valido" on D and "Scaduto" from D+1 on.
                If DateValue(Now.Date) > DateValue(Lettore("DataScadenzaCodiceDiRimozionePubblicita")) Then
                    g_StatoLicenza = "Scaduto"
                Else
                    g_StatoLicenza = "Valido"
                End If

            Else
                g_StatoLicenza = "NonPresente"
            End If

            If IsDBNull(Lettore("AggiornaAutomaticamentePrezziArticoliComposti")) = False Then
                g_AggiornaAutomaticamentePrezziArticoliComposti = Converti10(Lettore("AggiornaAutomaticamentePrezziArticoliComposti"))
            Else
                g_AggiornaAutomaticamentePrezziArticoliComposti = False
            End If

            If IsDBNull(Lettore("CodiceUfficio")) = False Then
                g_IdentificativoAziendaleFatturaElettronica = Lettore("CodiceUfficio")
            Else
                g_IdentificativoAziendaleFatturaElettronica = ""
            End If

            If IsDBNull(Lettore("AccettazionePrivacyPolicy")) = False Then

                If Lettore("AccettazionePrivacyPolicy") = 1 Then
                    g_PrivacyPolicyAccettateSulDatabase = True
                Else
                    g_PrivacyPolicyAccettateSulDatabase = False
                End If
            Else
                g_PrivacyPolicyAccettateSulDatabase = False
            End If

            ' Entry decimals fall back to the sale decimals read above, so g_DecimaliPrezzo must
            ' be assigned before this point; g_DecimaliQta plays the same role for quantities just
            ' below.
            If IsDBNull(Lettore("DecimaliPrezzoIngresso")) = False Then
                g_DecimaliPrezzoIngresso = Lettore("DecimaliPrezzoIngresso")
            Else
                g_DecimaliPrezzoIngresso = g_DecimaliPrezzo
            End If

            If IsDBNull(Lettore("DecimaliQtaIngresso")) = False Then
                g_DecimaliQtaIngresso = Lettore("DecimaliQtaIngresso")
            Else
                g_DecimaliQtaIngresso = g_DecimaliQta
            End If

            ' This flag also decides, further down, whether CaricaVettoriMassimaliEnasarco runs.
            If IsDBNull(Lettore("AbilitaGestioneEnasarco")) = False Then
                g_AbilitaEnasarco = Converti10(Lettore("AbilitaGestioneEnasarco"))
            Else
                g_AbilitaEnasarco = False
            End If

            If IsDBNull(Lettore("MetodoDiCompressioneFile")) = False Then
                g_MetodoDiCompressioneFile = Lettore("MetodoDiCompressioneFile")
            Else
                g_MetodoDiCompressioneFile = ""
            End If

            If IsDBNull(Lettore("PercorsoAlternativoClientDiPosta")) = False Then
                g_PercorsoAlternativoClientDiPosta = Lettore("PercorsoAlternativoClientDiPosta")
            Else
                g_PercorsoAlternativoClientDiPosta = ""
            End If

            If IsDBNull(Lettore("LogoFull")) = False Then

                g_LogoFullAzienda = Converti10(Lettore("LogoFull"))
            Else
                g_LogoFullAzienda = False
            End If

            If IsDBNull(Lettore("PEC")) = False Then

                g_PECInseritaInConfigurazioni = Lettore("PEC")
            Else
                g_PECInseritaInConfigurazioni = ""
            End If

            If IsDBNull(Lettore("UtenteFE")) = False Then
                ' The user code is stored upper-cased. A null user or a null password marks the
                ' credentials for copying at the end of the routine.
                g_CodiceCliente2CSolution = UCase(Lettore("UtenteFE"))
            Else
                SalvaCodiceCliente = True
                g_CodiceCliente2CSolution = ""
            End If

            If IsDBNull(Lettore("PasswordFE")) = False Then
                g_PasswordCifrata2CSolution = Lettore("PasswordFE")
            Else
                SalvaCodiceCliente = True
                g_PasswordCifrata2CSolution = ""
            End If

            If IsDBNull(Lettore("ClausoleRiparazioni")) = False Then

                g_ClausoleRiparazioni = Lettore("ClausoleRiparazioni")
            Else
                g_ClausoleRiparazioni = ""
            End If

            If IsDBNull(Lettore("InviaMailAClienteRiparazioni")) = False Then

                g_InviaMailAClienteRiparazioni = Converti10(Lettore("InviaMailAClienteRiparazioni"))
            Else
                g_InviaMailAClienteRiparazioni = False
            End If

            If IsDBNull(Lettore("PubblicaStatoRiparazione")) = False Then

                g_PubblicaStatoRiparazione = Converti10(Lettore("PubblicaStatoRiparazione"))
            Else
                g_PubblicaStatoRiparazione = False
            End If

            If IsDBNull(Lettore("ClausoleInterventi")) = False Then

                g_ClausoleInterventi = Lettore("ClausoleInterventi")
            Else
                g_ClausoleInterventi = ""
            End If
        End If

        ' The reader must be closed before the command is executed again, because the same command
        ' and connection serve every following query.
        Lettore.Close()

        ' This flag and the two read after the warehouse section come from variables read through
        ' LeggiVarInteger, not from the configuration row.
        g_ProponiCodiceAnagraficaAutomaticamente = Converti10(LeggiVarInteger("F_SchedaAnagrafica_ProponiCodiceAutomaticamente"))

        ' Maps a decimal count to a .NET custom numeric format with group separators and that many
        ' fixed decimals. For example, 2 gives "###,###,##0.00", so 1234.5 is shown as 1,234.50
        ' where the culture uses comma grouping and a decimal point. Counts outside 0 to 6 match
        ' no case and leave g_FormatoNumeri as it was.
        Select Case g_DecimaliPrezzo
            Case Is = 0
                g_FormatoNumeri = "###,###,##0"
            Case Is = 1
                g_FormatoNumeri = "###,###,##0.0"
            Case Is = 2
                g_FormatoNumeri = "###,###,##0.00"
            Case Is = 3
                g_FormatoNumeri = "###,###,##0.000"
            Case Is = 4
                g_FormatoNumeri = "###,###,##0.0000"
            Case Is = 5
                g_FormatoNumeri = "###,###,##0.00000"
            Case Is = 6
                g_FormatoNumeri = "###,###,##0.000000"
        End Select

        ' Same mapping for quantities, driven by g_DecimaliQta.
        Select Case g_DecimaliQta
            Case Is = 0
                g_FormatoQta = "###,###,##0"
            Case Is = 1
                g_FormatoQta = "###,###,##0.0"
            Case Is = 2
                g_FormatoQta = "###,###,##0.00"
            Case Is = 3
                g_FormatoQta = "###,###,##0.000"
            Case Is = 4
                g_FormatoQta = "###,###,##0.0000"
            Case Is = 5
                g_FormatoQta = "###,###,##0.00000"
            Case Is = 6
                g_FormatoQta = "###,###,##0.000000"
        End Select

        ' Same mapping for currency amounts, driven by g_DecimaliValuta.
        Select Case g_DecimaliValuta
            Case Is = 0
                g_FormatoValuta = "###,###,##0"
            Case Is = 1
                g_FormatoValuta = "###,###,##0.0"
            Case Is = 2
                g_FormatoValuta = "###,###,##0.00"
            Case Is = 3
                g_FormatoValuta = "###,###,##0.000"
            Case Is = 4
                g_FormatoValuta = "###,###,##0.0000"
            Case Is = 5
                g_FormatoValuta = "###,###,##0.00000"
            Case Is = 6
                g_FormatoValuta = "###,###,##0.000000"
        End Select

        ' If several active document types are flagged as default, only the first one returned is
        ' used; if there is none, the code is empty.
        Cerca = "Select Codice from TabellaTipiDiDocumenti where Predefinito = 1 and Attivo = 1 "
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            Lettore.Read()
            g_CodiceDocumentoPredefinito = Lettore("Codice")
        Else
            g_CodiceDocumentoPredefinito = ""
        End If
        Lettore.Close()

        '''''''''''''''''''''''''''''''''''''''''''''   Indice Cliente Generico
        Cerca = "Select Indice from TabellaAnagrafiche where Codice = 'CLIGEN' "
        ' Gives 0 when no record with code CLIGEN exists.
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            Lettore.Read()
            g_IndiceClienteGenerico = Lettore("Indice")
        Else
            g_IndiceClienteGenerico = 0
        End If
        Lettore.Close()

        g_DisabilitaCreazioneAutomaticaMovimenti = Converti10(LeggiVarInteger("F_PrimaNota_DisabilitaCreazioneAutomaticaMovimenti"))

        g_DisabilitaLogOperazioni = Converti10(LeggiVarInteger("F_LogOperazioni_DisabilitaLog"))

        ' Cleared before the loop, so if no active VAT row is flagged as default the code stays
        ' empty rather than keeping a value from an earlier call.
        g_CodiceIvaPredefinita = ""

        PulisciVettoreCodiciIva()

        Indice = 1
        Cerca = "Select * from TabellaIva where Attiva = 1 "
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            Do While Lettore.Read()
                ' Each active VAT row fills one row of VCodiciIva. Columns 1 to 4 hold code, rate,
                ' deductibility and print wording; column 5 holds the class ("" when null); column
                ' 6 holds the table index; column 7 holds the default flag ("0" when null).
                VCodiciIva(Indice, 1) = Lettore("Codice")
                VCodiciIva(Indice, 2) = Lettore("Valore")
                VCodiciIva(Indice, 3) = Lettore("Detraibilita")
                VCodiciIva(Indice, 4) = Lettore("DicituraInStampa")

                If IsDBNull(Lettore("Classe")) = False Then
                    VCodiciIva(Indice, 5) = Lettore("Classe")
                Else
                    VCodiciIva(Indice, 5) = ""
                End If

                VCodiciIva(Indice, 6) = Lettore("Indice")

                If IsDBNull(Lettore("Predefinita")) = True Then
                    VCodiciIva(Indice, 7) = "0"
                Else
                    VCodiciIva(Indice, 7) = Lettore("Predefinita")
                End If

                ' If more than one row is flagged as default, the last one read wins, because each
                ' match overwrites the code.
                If IsDBNull(Lettore("Predefinita")) = False Then

                    If Lettore("Predefinita") = 1 Then
                        g_CodiceIvaPredefinita = Lettore("Codice")
                    End If
                End If
                Indice = Indice + 1
            Loop
        End If
        Lettore.Close()

        PulisciVettoreCodiciUM()
        ' Units of measure follow the same pattern, ordered by Indice. The default unit is the
        ' last row with Predefinita = 1, and it stays empty when there is none.
        g_UMPredefinita = ""
        Indice = 1
        Cerca = "Select Codice, UM, Predefinita from TabellaUM where Attiva = 1 ORDER BY Indice "
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            Do While Lettore.Read()
                VCodiciUM(Indice, 1) = Lettore("Codice")
                VCodiciUM(Indice, 2) = Lettore("UM")

                If IsDBNull(Lettore("Predefinita")) = False Then
                    If Lettore("Predefinita") = 1 Then
                        g_UMPredefinita = Lettore("UM")
                    End If
                End If
                Indice = Indice + 1
            Loop
        End If
        Lettore.Close()

        Cerca = "Select ProponiImportoRicevuto from TabellaConfigurazioniMF where Indice > 0"

        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader()

        ' A missing row and a null value both leave the proposal turned off.
        If Lettore.HasRows = True Then
            Lettore.Read()

            If IsDBNull(Lettore("ProponiImportoRicevuto")) = False Then

                g_ProponiImportoRicevuto = Lettore("ProponiImportoRicevuto")
            Else
                g_ProponiImportoRicevuto = False
            End If
        Else
            g_ProponiImportoRicevuto = False
        End If
        Lettore.Close()

        PulisciVettoreMagazzini()

        Indice = 1
        Cerca = "Select * from TabellaMagazzini where Attivo = 1 ORDER BY Codice "
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            Do While Lettore.Read()
                VMagazzini(Indice, 1) = Lettore("Codice")
                VMagazzini(Indice, 2) = Lettore("Descrizione")

                ' Denominazione alone decides. When it is null, columns 3 to 11 are all set to
                ' empty strings; when it is present, the nine address fields are copied from the
                ' row.
                If IsDBNull(Lettore("Denominazione")) = True Then
                    VMagazzini(Indice, 3) = ""
                    VMagazzini(Indice, 4) = ""
                    VMagazzini(Indice, 5) = ""
                    VMagazzini(Indice, 6) = ""
                    VMagazzini(Indice, 7) = ""
                    VMagazzini(Indice, 8) = ""
                    VMagazzini(Indice, 9) = ""
                    VMagazzini(Indice, 10) = ""
                    VMagazzini(Indice, 11) = ""
                Else
                    VMagazzini(Indice, 3) = Lettore("Denominazione")
                    VMagazzini(Indice, 4) = Lettore("Indirizzo")
                    VMagazzini(Indice, 5) = Lettore("Cap")
                    VMagazzini(Indice, 6) = Lettore("Comune")
                    VMagazzini(Indice, 7) = Lettore("Provincia")
                    VMagazzini(Indice, 8) = Lettore("Nazione")
                    VMagazzini(Indice, 9) = Lettore("Riga1")
                    VMagazzini(Indice, 10) = Lettore("Riga2")
                    VMagazzini(Indice, 11) = Lettore("Riga3")
                End If

                Indice = Indice + 1

            Loop
        End If
        Lettore.Close()

        ' Indice ends one past the number of rows read, so a value above 2 means at least two
        ' active warehouses. Two warehouses leave Indice at 3 and set the flag; one leaves it at 2
        ' and none leaves it at 1.
        If Indice > 2 Then
            g_EsistenzaPiuMagazzini = True
        Else
            g_EsistenzaPiuMagazzini = False
        End If

        CaricaVettoriTipologieDiarioPresenze()

        ' Depends on g_AbilitaEnasarco read from the configuration row, so this call must stay
        ' after that read.
        If g_AbilitaEnasarco = True Then CaricaVettoriMassimaliEnasarco()

        CaricaVettoreBanche()

        CaricaVettoreDiciture()

        CaricaVettorePagamenti()

        ' Only the presence of a row matters and nothing is read. The flag is True only when no
        ' document type has Lotti = 1.
        Cerca = "Select Indice from TabellaParametriDocumenti where Lotti = 1 "
        Comando.CommandText = Cerca
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        If Lettore.HasRows = True Then
            g_NessunDocumentoConGestioneLotti = False
        Else
            g_NessunDocumentoConGestioneLotti = True
        End If
        Lettore.Close()

        CaricaNomiCampi()

        ' Each of these three checks runs once per call, and its result is kept in a global.
        g_EsistenzaLogoAzienda = EsistenzaLogoAzienda()

        g_EsistenzaImmagineFinePaginaDocumenti = EsistenzaImmagineFineDocumenti()

        g_EsistenzaImmagineFinePaginaDocumentiA5 = EsistenzaImmagineFineDocumentiA5()

        ' The flag is cleared after a copy that succeeded, so later calls to this routine do not copy
        ' the table again; a failed copy is tried again by the next call.
        If g_EseguiCopiaTabellaConfigurazioniInDBLSollerix = True Then
            If CopiaTabellaConfigurazioniInDBLSollerix() Then g_EseguiCopiaTabellaConfigurazioniInDBLSollerix = False
        End If

        g_EsistenzaAgenti = ControllaEsistenzaAgenti()

        ' Runs last, after all other configuration has been loaded, and only when UtenteFE or
        ' PasswordFE was null in the configuration row.
        If SalvaCodiceCliente = True Then
            CopiaCredenzialiFEInConfigurazioni()
        End If

    End Sub

End Module
