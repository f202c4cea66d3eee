' Rebuilds the contact-list grid from scratch each time the search filters change: it clears the
' grid, builds one Access-style SQL query from the filter controls, fills a DataSet through OLE DB
' and binds hand-made columns to it. The query joins each anagrafica to its destinations and
' groups by the anagrafica index, so every anagrafica appears once even when it has several
' destinations. Column positions are fixed by the insert order, and the visibility, sizing and
' sort steps after binding all address columns by those positions. The shared Query field, the
' ConnessioneDB connection and the g_ArchivioinCloud flag come from outside this method.
Imports System.Data.OleDb

Partial Public Class F_ElencoAnagrafiche
    Inherits Form

    ''' <summary>
    ''' Each call discards the previous columns and data and rebuilds both. When NonEseguireAggiorna
    ''' is True it returns at once and the grid keeps its current content.
    ''' </summary>
    Public Sub AggiornaGriglia()

        ' Leaving early here keeps the old grid visible, because it is hidden only on the next
        ' line.
        If NonEseguireAggiorna = True Then Exit Sub

        'Costruisce la query
        Griglia.Visible = False
        ' The data source is detached first because a bound DataGridView does not allow RowCount
        ' to be set; the RowCount assignment below would throw otherwise.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Setting ColumnCount to 0 drops every column from the previous run, so the Insert calls
        ' below start from an empty collection and each column lands at exactly the index the
        ' later code expects.
        Griglia.ColumnCount = 0

        Griglia.Refresh()
        ' With auto-generation off, binding does not add a column for each of the many fields the
        ' query selects; only the columns built below appear, and they find their data through
        ' DataPropertyName.
        Griglia.AutoGenerateColumns = False

        ' Every output field is wrapped in First() because of the GROUP BY on the anagrafica index
        ' added at the end: one anagrafica with three destinations gives three joined rows, and
        ' First() reduces them to one. The LEFT JOIN keeps anagrafiche that have no destinations,
        ' whose destination fields are then null. The base condition Indice > 0 lets every later
        ' filter start with " and " without checking whether it is the first one.
        Query = "select " & _
                "First(TabellaAnagrafiche.Indice) as Indice, " & _
                "First(TabellaAnagrafiche.Attiva) as Attiva, " & _
                "First(TabellaAnagrafiche.Cliente) as Cliente, " & _
                "First(TabellaAnagrafiche.Fornitore) as Fornitore, " & _
                "First(TabellaAnagrafiche.Vettore) as Vettore, " & _
                "First(TabellaAnagrafiche.Dipendente) as Dipendente, " & _
                "First(TabellaAnagrafiche.Codice) as Codice, " & _
                "First(TabellaAnagrafiche.RagioneSociale) as RagioneSociale, " & _
                "First(TabellaAnagrafiche.Indirizzo) as Indirizzo, " & _
                "First(TabellaAnagrafiche.Cap) as Cap, " & _
                "First(TabellaAnagrafiche.Provincia) as Provincia, " & _
                "First(TabellaAnagrafiche.Comune) as Comune, " & _
                "First(TabellaAnagrafiche.Stato) as Stato, " & _
                "First(TabellaDestinazioniAnagrafica.CodiceDestinazione) as CodiceDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.RagioneSocialeDestinazione) as RagioneSocialeDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.IndirizzoDestinazione) as IndirizzoDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.CapDestinazione) as CapDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.ProvinciaDestinazione) as ProvinciaDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.ComuneDestinazione) as ComuneDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.StatoDestinazione) as StatoDestinazione, " & _
                "First(TabellaAnagrafiche.TelefonoCasa) as TelefonoCasa, " & _
                "First(TabellaAnagrafiche.TelefonoUfficio) as TelefonoUfficio, " & _
                "First(TabellaAnagrafiche.CellularePrivato) as CellularePrivato, " & _
                "First(TabellaAnagrafiche.CellulareUfficio) as CellulareUfficio, " & _
                "First(TabellaAnagrafiche.Fax) as Fax, " & _
                "First(TabellaDestinazioniAnagrafica.TelefonoDestinazione) as TelefonoDestinazione, " & _
                "First(TabellaDestinazioniAnagrafica.ZonaDestinazione) as ZonaDestinazione, " & _
                "First(TabellaAnagrafiche.Nome) as Nome, " & _
                "First(TabellaAnagrafiche.Cognome) as Cognome, " & _
                "First(TabellaAnagrafiche.PartitaIva) as PartitaIva, " & _
                "First(TabellaAnagrafiche.CodiceFiscale) as CodiceFiscale, " & _
                "First(TabellaAnagrafiche.CodiceUfficio) as CodiceUfficio, " & _
                "First(TabellaAnagrafiche.PEC) as PEC, " & _
                "First(TabellaAnagrafiche.Email1) as Email1, " & _
                "First(TabellaAnagrafiche.Email2) as Email2, " & _
                "First(TabellaAnagrafiche.SitoWeb1) as SitoWeb1, " & _
                "First(TabellaAnagrafiche.SitoWeb2) as SitoWeb2, " & _
                "First(TabellaAnagrafiche.Campo1) as Campo1, " & _
                "First(TabellaAnagrafiche.Campo2) as Campo2, " & _
                "First(TabellaAnagrafiche.Campo3) as Campo3, " & _
                "First(TabellaAnagrafiche.Campo4) as Campo4, " & _
                "First(TabellaAnagrafiche.Campo5) as Campo5, " & _
                "First(TabellaAnagrafiche.Campo6) as Campo6, " & _
                "First(TabellaAnagrafiche.Campo7) as Campo7, " & _
                "First(TabellaAnagrafiche.Campo8) as Campo8, " & _
                "First(TabellaAnagrafiche.Campo9) as Campo9, " & _
                "First(TabellaAnagrafiche.Agente) as Agente from " & _
                "TabellaAnagrafiche LEFT JOIN TabellaDestinazioniAnagrafica ON " & _
                "TabellaDestinazioniAnagrafica.IndiceAnagrafica = TabellaAnagrafiche.Indice " & _
                "where " & _
                "TabellaAnagrafiche.Indice > 0 "

        ' The two "only" checkboxes are tested independently; if both are checked, both conditions
        ' are added and no row can satisfy Attiva = 1 and Attiva = 0 together.
        If SoloAttivi.Checked = True Then Query = Query & " and Attiva = 1 "
        If SoloNonAttivi.Checked = True Then Query = Query & " and Attiva = 0 "

        ' "Tutti" and a blank selection add no type filter. Any text that matches none of the
        ' seven labels below also adds nothing, so the list is then unfiltered by type.
        If Tipologia.Text <> "Tutti" And Trim(Tipologia.Text) <> "" Then
            If Tipologia.Text = "Clienti" Then Query = Query & " and Cliente = 1 "
            If Tipologia.Text = "Fornitori" Then Query = Query & " and Fornitore = 1 "
            If Tipologia.Text = "Vettori" Then Query = Query & " and Vettore = 1 "
            If Tipologia.Text = "Dipendenti" Then Query = Query & " and Dipendente = 1 "
            If Tipologia.Text = "Azienda Privata" Then Query = Query & " and AziendaPrivata = 1 "
            If Tipologia.Text = "Pubblica Amministrazione" Then Query = Query & " and PubblicaAmministrazione = 1 "
            If Tipologia.Text = "Utente Privato" Then Query = Query & " and UtentePrivato = 1 "
        End If

        ' This branch matches from the start of each field: for a Codice of "AB" the clause is
        ' left(Codice,2) = 'AB', so "ABC1" matches and "XAB" does not. The Else branch matches the
        ' typed text anywhere in the field with like '%...%'. Empty text boxes add no condition,
        ' and all the clauses that are added are joined with and, so every filled box must match.
        If CercaIniziali.Checked = True Then

            ' When destinations are included, each address-like filter becomes an or between the
            ' anagrafica field and the matching destination field. The conditions are applied
            ' before grouping, so an anagrafica is kept if any one of its destination rows
            ' matches, and First() then picks its destination values among the rows that passed.
            If CercaAncheInDestinazione.Checked = True Then

                ' The prefix length comes from Len of the raw text, while the compared literal is
                ' the text after ConvertiInStringa; the two must stay consistent for the left()
                ' comparison to work.
                If Codice.Text <> "" Then Query = Query & " and (left(" & "Codice" & "," & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "' or left(CodiceDestinazione," & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "')"
                If RagioneSociale.Text <> "" Then Query = Query & " and (left(" & "RagioneSociale" & "," & Len(RagioneSociale.Text) & ") = '" & ConvertiInStringa(RagioneSociale.Text) & "' or left(RagioneSocialeDestinazione," & Len(RagioneSociale.Text) & ") = '" & ConvertiInStringa(RagioneSociale.Text) & "') "
                If Indirizzo.Text <> "" Then Query = Query & " and (left(" & "Indirizzo" & "," & Len(Indirizzo.Text) & ") = '" & ConvertiInStringa(Indirizzo.Text) & "' or left(IndirizzoDestinazione," & Len(Indirizzo.Text) & ") = '" & ConvertiInStringa(Indirizzo.Text) & "')"
                If Cap.Text <> "" Then Query = Query & " and (left(" & "Cap" & "," & Len(Cap.Text) & ") = '" & ConvertiInStringa(Cap.Text) & "' or left(CapDestinazione," & Len(Cap.Text) & ") = '" & ConvertiInStringa(Cap.Text) & "')"
                If Provincia.Text <> "" Then Query = Query & " and (left(" & "Provincia" & "," & Len(Provincia.Text) & ") = '" & ConvertiInStringa(Provincia.Text) & "' or left(ProvinciaDestinazione," & Len(Provincia.Text) & ") = '" & ConvertiInStringa(Provincia.Text) & "') "
                If Comune.Text <> "" Then Query = Query & " and (left(" & "Comune" & "," & Len(Comune.Text) & ") = '" & ConvertiInStringa(Comune.Text) & "' or left(ComuneDestinazione," & Len(Comune.Text) & ") = '" & ConvertiInStringa(Comune.Text) & "') "
                If Stato.Text <> "" Then Query = Query & " and (left(" & "Stato" & "," & Len(Stato.Text) & ") = '" & ConvertiInStringa(Stato.Text) & "' or left(StatoDestinazione," & Len(Stato.Text) & ") = '" & ConvertiInStringa(Stato.Text) & "') "
                ' One Recapiti box searches all five phone and fax fields of the anagrafica plus
                ' the destination phone; a number found in any of them keeps the row.
                If Recapiti.Text <> "" Then Query = Query & " and (left(TelefonoCasa," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(TelefonoUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(CellularePrivato," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(CellulareUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(Fax," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(TelefonoDestinazione," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "')"

            Else

                ' Without destination search each field is compared to the anagrafica column only,
                ' and the destination columns are never tested here.
                If Codice.Text <> "" Then Query = Query & " and left(" & "Codice" & "," & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "'"
                If RagioneSociale.Text <> "" Then Query = Query & " and left(" & "RagioneSociale" & "," & Len(RagioneSociale.Text) & ") = '" & ConvertiInStringa(RagioneSociale.Text) & "' "
                If Indirizzo.Text <> "" Then Query = Query & " and (left(" & "Indirizzo" & "," & Len(Indirizzo.Text) & ") = '" & ConvertiInStringa(Indirizzo.Text) & "' or left(ZonaDestinazione," & Len(Indirizzo.Text) & ") = '" & ConvertiInStringa(Indirizzo.Text) & "')"
                If Cap.Text <> "" Then Query = Query & " and left(" & "Cap" & "," & Len(Cap.Text) & ") = '" & ConvertiInStringa(Cap.Text) & "' "
                If Provincia.Text <> "" Then Query = Query & " and left(" & "Provincia" & "," & Len(Provincia.Text) & ") = '" & ConvertiInStringa(Provincia.Text) & "' "
                If Comune.Text <> "" Then Query = Query & " and left(" & "Comune" & "," & Len(Comune.Text) & ") = '" & ConvertiInStringa(Comune.Text) & "' "
                If Stato.Text <> "" Then Query = Query & " and left(" & "Stato" & "," & Len(Stato.Text) & ") = '" & ConvertiInStringa(Stato.Text) & "' "
                ' Same multi-field phone search as in the destination branch, but limited to the
                ' five anagrafica phone and fax fields.
                If Recapiti.Text <> "" Then Query = Query & " and (left(TelefonoCasa," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(TelefonoUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(CellularePrivato," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(CellulareUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' or left(Fax," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "')"

            End If

            ' The filters from here to the end of the block are the same with or without
            ' destination search. ZonaDestinazione is the only destination field among them, and a
            ' match on it works like the destination filters above.
            If ZonaDestinazione.Text <> "" Then Query = Query & " and left(" & "ZonaDestinazione" & "," & Len(ZonaDestinazione.Text) & ") = '" & ConvertiInStringa(ZonaDestinazione.Text) & "' "
            If Nome.Text <> "" Then Query = Query & " and left(" & "Nome" & "," & Len(Nome.Text) & ") = '" & ConvertiInStringa(Nome.Text) & "' "
            If Cognome.Text <> "" Then Query = Query & " and left(" & "Cognome" & "," & Len(Cognome.Text) & ") = '" & ConvertiInStringa(Cognome.Text) & "' "
            If PartitaIva.Text <> "" Then Query = Query & " and left(" & "PartitaIva" & "," & Len(PartitaIva.Text) & ") = '" & ConvertiInStringa(PartitaIva.Text) & "' "
            If CodiceFiscale.Text <> "" Then Query = Query & " and left(" & "CodiceFiscale" & "," & Len(CodiceFiscale.Text) & ") = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
            ' The CodiceIdentificativoFE box is compared against the CodiceUfficio column, the
            ' same column the "Ident. FE" grid column shows.
            If CodiceIdentificativoFE.Text <> "" Then Query = Query & " and left(" & "CodiceUfficio" & "," & Len(CodiceIdentificativoFE.Text) & ") = '" & ConvertiInStringa(CodiceIdentificativoFE.Text) & "' "
            If PEC.Text <> "" Then Query = Query & " and left(" & "PEC" & "," & Len(PEC.Text) & ") = '" & ConvertiInStringa(PEC.Text) & "' "
            ' Email and Web each search two columns with an or, so a match in either the first or
            ' the second address keeps the row.
            If Email.Text <> "" Then Query = Query & " and (left(Email1," & Len(Email.Text) & ") = '" & ConvertiInStringa(Email.Text) & "' or left(Email2," & Len(Email.Text) & ") = '" & ConvertiInStringa(Email.Text) & "')"
            If Web.Text <> "" Then Query = Query & " and (left(SitoWeb1," & Len(Web.Text) & ") = '" & ConvertiInStringa(Web.Text) & "' or left(SitoWeb2," & Len(Web.Text) & ") = '" & ConvertiInStringa(Web.Text) & "')"
            ' Campo1 to Campo9 are free fields whose grid headers come from the LabelCampo
            ' controls further down; each box filters only its own column.
            If Campo1.Text <> "" Then Query = Query & " and left(" & "Campo1" & "," & Len(Campo1.Text) & ") = '" & ConvertiInStringa(Campo1.Text) & "' "
            If Campo2.Text <> "" Then Query = Query & " and left(" & "Campo2" & "," & Len(Campo2.Text) & ") = '" & ConvertiInStringa(Campo2.Text) & "' "
            If Campo3.Text <> "" Then Query = Query & " and left(" & "Campo3" & "," & Len(Campo3.Text) & ") = '" & ConvertiInStringa(Campo3.Text) & "' "
            If Campo4.Text <> "" Then Query = Query & " and left(" & "Campo4" & "," & Len(Campo4.Text) & ") = '" & ConvertiInStringa(Campo4.Text) & "' "
            If Campo5.Text <> "" Then Query = Query & " and left(" & "Campo5" & "," & Len(Campo5.Text) & ") = '" & ConvertiInStringa(Campo5.Text) & "' "
            If Campo6.Text <> "" Then Query = Query & " and left(" & "Campo6" & "," & Len(Campo6.Text) & ") = '" & ConvertiInStringa(Campo6.Text) & "' "
            If Campo7.Text <> "" Then Query = Query & " and left(" & "Campo7" & "," & Len(Campo7.Text) & ") = '" & ConvertiInStringa(Campo7.Text) & "' "
            If Campo8.Text <> "" Then Query = Query & " and left(" & "Campo8" & "," & Len(Campo8.Text) & ") = '" & ConvertiInStringa(Campo8.Text) & "' "
            If Campo9.Text <> "" Then Query = Query & " and left(" & "Campo9" & "," & Len(Campo9.Text) & ") = '" & ConvertiInStringa(Campo9.Text) & "' "

        Else

            ' Substring mode: for a RagioneSociale of "ross" the clause is RagioneSociale like
            ' '%ross%', which matches the text anywhere in the value. The or with the destination
            ' field works as in the prefix branch.
            If CercaAncheInDestinazione.Checked = True Then

                If Codice.Text <> "" Then Query = Query & " and (Codice like '%" & ConvertiInStringa(Codice.Text) & "%' or CodiceDestinazione like '%" & ConvertiInStringa(Codice.Text) & "%') "
                If RagioneSociale.Text <> "" Then Query = Query & " and (RagioneSociale like '%" & ConvertiInStringa(RagioneSociale.Text) & "%' or RagioneSocialeDestinazione like '%" & ConvertiInStringa(RagioneSociale.Text) & "%') "
                If Indirizzo.Text <> "" Then Query = Query & " and (Indirizzo like '%" & ConvertiInStringa(Indirizzo.Text) & "%' or IndirizzoDestinazione like '%" & ConvertiInStringa(Indirizzo.Text) & "%')"
                If Cap.Text <> "" Then Query = Query & " and (Cap like '%" & ConvertiInStringa(Cap.Text) & "%' or CapDestinazione like '%" & ConvertiInStringa(Cap.Text) & "%') "
                If Provincia.Text <> "" Then Query = Query & " and (Provincia like '%" & ConvertiInStringa(Provincia.Text) & "%' or ProvinciaDestinazione like '%" & ConvertiInStringa(Provincia.Text) & "%') "
                If Comune.Text <> "" Then Query = Query & " and (Comune like '%" & ConvertiInStringa(Comune.Text) & "%' or ComuneDestinazione like '%" & ConvertiInStringa(Comune.Text) & "%') "
                If Stato.Text <> "" Then Query = Query & " and (Stato like '%" & ConvertiInStringa(Stato.Text) & "%' or StatoDestinazione like '%" & ConvertiInStringa(Stato.Text) & "%') "
                ' The destination phone joins the five anagrafica phone fields only in this
                ' branch, as in the prefix branch with destinations.
                If Recapiti.Text <> "" Then Query = Query & " and (TelefonoCasa like '%" & ConvertiInStringa(Recapiti.Text) & "%' or TelefonoUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' or CellularePrivato like '%" & ConvertiInStringa(Recapiti.Text) & "%' or CellulareUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' or Fax like '%" & ConvertiInStringa(Recapiti.Text) & "%' or TelefonoDestinazione like '%" & ConvertiInStringa(Recapiti.Text) & "%')"

            Else

                ' Substring filters on anagrafica fields only; destination columns are not tested
                ' here.
                If Codice.Text <> "" Then Query = Query & " and Codice like '%" & ConvertiInStringa(Codice.Text) & "%' "
                If RagioneSociale.Text <> "" Then Query = Query & " and RagioneSociale like '%" & ConvertiInStringa(RagioneSociale.Text) & "%' "
                If Indirizzo.Text <> "" Then Query = Query & " and Indirizzo like '%" & ConvertiInStringa(Indirizzo.Text) & "%' "
                If Cap.Text <> "" Then Query = Query & " and Cap like '%" & ConvertiInStringa(Cap.Text) & "%' "
                If Provincia.Text <> "" Then Query = Query & " and Provincia like '%" & ConvertiInStringa(Provincia.Text) & "%' "
                If Comune.Text <> "" Then Query = Query & " and Comune like '%" & ConvertiInStringa(Comune.Text) & "%' "
                If Stato.Text <> "" Then Query = Query & " and Stato like '%" & ConvertiInStringa(Stato.Text) & "%' "
                If Recapiti.Text <> "" Then Query = Query & " and (TelefonoCasa like '%" & ConvertiInStringa(Recapiti.Text) & "%' or TelefonoUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' or CellularePrivato like '%" & ConvertiInStringa(Recapiti.Text) & "%' or CellulareUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' or Fax like '%" & ConvertiInStringa(Recapiti.Text) & "%')"

            End If


            ' Substring versions of the filters shared by both destination settings, matching the
            ' prefix block above one for one.
            If ZonaDestinazione.Text <> "" Then Query = Query & " and ZonaDestinazione like '%" & ConvertiInStringa(ZonaDestinazione.Text) & "%' "
            If Nome.Text <> "" Then Query = Query & " and Nome like '%" & ConvertiInStringa(Nome.Text) & "%' "
            If Cognome.Text <> "" Then Query = Query & " and Cognome like '%" & ConvertiInStringa(Cognome.Text) & "%' "
            If PartitaIva.Text <> "" Then Query = Query & " and PartitaIva like '%" & ConvertiInStringa(PartitaIva.Text) & "%' "
            If CodiceFiscale.Text <> "" Then Query = Query & " and CodiceFiscale like '%" & ConvertiInStringa(CodiceFiscale.Text) & "%' "
            If CodiceIdentificativoFE.Text <> "" Then Query = Query & " and CodiceUfficio like '%" & ConvertiInStringa(CodiceIdentificativoFE.Text) & "%' "
            If PEC.Text <> "" Then Query = Query & " and PEC like '%" & ConvertiInStringa(PEC.Text) & "%' "
            If Email.Text <> "" Then Query = Query & " and (Email1 like '%" & ConvertiInStringa(Email.Text) & "%' or Email2 like '%" & ConvertiInStringa(Email.Text) & "%')"
            If Web.Text <> "" Then Query = Query & " and (SitoWeb1 like '%" & ConvertiInStringa(Web.Text) & "%' or SitoWeb2 like '%" & ConvertiInStringa(Web.Text) & "%')"
            If Campo1.Text <> "" Then Query = Query & " and Campo1 like '%" & ConvertiInStringa(Campo1.Text) & "%' "
            If Campo2.Text <> "" Then Query = Query & " and Campo2 like '%" & ConvertiInStringa(Campo2.Text) & "%' "
            If Campo3.Text <> "" Then Query = Query & " and Campo3 like '%" & ConvertiInStringa(Campo3.Text) & "%' "
            If Campo4.Text <> "" Then Query = Query & " and Campo4 like '%" & ConvertiInStringa(Campo4.Text) & "%' "
            If Campo5.Text <> "" Then Query = Query & " and Campo5 like '%" & ConvertiInStringa(Campo5.Text) & "%' "
            If Campo6.Text <> "" Then Query = Query & " and Campo6 like '%" & ConvertiInStringa(Campo6.Text) & "%' "
            If Campo7.Text <> "" Then Query = Query & " and Campo7 like '%" & ConvertiInStringa(Campo7.Text) & "%' "
            If Campo8.Text <> "" Then Query = Query & " and Campo8 like '%" & ConvertiInStringa(Campo8.Text) & "%' "
            If Campo9.Text <> "" Then Query = Query & " and Campo9 like '%" & ConvertiInStringa(Campo9.Text) & "%' "

        End If

        ' The agent code is an exact match in both search modes. Single quotes are doubled with
        ' Replace so a code such as O'B stays inside the SQL string literal.
        If CodiceAgente.Text <> "" Then Query = Query & " and CodiceAgente = '" & Replace(CodiceAgente.Text, "'", "''") & "' "

        ' The GROUP BY is what collapses the joined destination rows; it must stay after every
        ' where condition, because the string is built by plain concatenation.
        Query = Query & " GROUP BY TabellaAnagrafiche.Indice "

        ' When g_ArchivioinCloud is True the finished query goes through TraduciQueryPerSQL before
        ' it runs; otherwise it runs unchanged on ConnessioneDB.
        If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)

        ' Both the query and the column setup run inside this Try, so a failing query, a failing
        ' Mid call or a failing insert ends in the same message and early exit, without the
        ' visibility and sort steps.
        Try

            Dim ds As New System.Data.DataSet
            Dim da As New OleDbDataAdapter(Query, ConnessioneDB)
            ' The adapter opens the connection for the fill if it is closed and puts the rows in a
            ' table named TabellaAnagrafiche, which is the name the binding below looks up.
            da.Fill(ds, "TabellaAnagrafiche")

            ' The Indice column goes in at position 0 and is hidden later; it carries the record
            ' key in each row while staying out of sight.
            Dim colonna1 As New DataGridViewTextBoxColumn
            colonna1.DataPropertyName = "Indice"
            colonna1.HeaderText = "Indice"
            colonna1.Name = "Indice"

            Dim colonna2 As New DataGridViewTextBoxColumn
            colonna2.DataPropertyName = "Codice"
            colonna2.HeaderText = "Codice"
            colonna2.Name = "Codice"
            ' Columns that get a fixed Width here (Codice, Cap, Provincia, Stato, P.Iva, C.F.,
            ' Ident. FE) are the ones the final loop leaves out of Fill mode, so they keep these
            ' widths; the others only get a minimum and stretch.
            colonna2.Width = 55

            Dim colonna4 As New DataGridViewTextBoxColumn
            colonna4.DataPropertyName = "RagioneSociale"
            colonna4.HeaderText = "Ragione Sociale"
            colonna4.Name = "RagioneSociale"
            colonna4.MinimumWidth = 250

            Dim colonna5 As New DataGridViewTextBoxColumn
            colonna5.DataPropertyName = "Nome"
            colonna5.HeaderText = "Nome"
            colonna5.Name = "Nome"
            colonna5.MinimumWidth = 80

            Dim colonna6 As New DataGridViewTextBoxColumn
            colonna6.DataPropertyName = "Cognome"
            colonna6.HeaderText = "Cognome"
            colonna6.Name = "Cognome"
            colonna6.MinimumWidth = 80

            Dim colonna7 As New DataGridViewTextBoxColumn
            colonna7.DataPropertyName = "Indirizzo"
            colonna7.HeaderText = "Indirizzo"
            colonna7.Name = "Indirizzo"
            colonna7.MinimumWidth = 150

            Dim colonna9 As New DataGridViewTextBoxColumn
            colonna9.DataPropertyName = "Cap"
            colonna9.HeaderText = "Cap"
            colonna9.Name = "Cap"
            colonna9.Width = 45

            Dim colonna10 As New DataGridViewTextBoxColumn
            colonna10.DataPropertyName = "Comune"
            colonna10.HeaderText = "Comune"
            colonna10.Name = "Comune"
            colonna10.MinimumWidth = 80

            Dim colonna11 As New DataGridViewTextBoxColumn
            colonna11.DataPropertyName = "Provincia"
            colonna11.HeaderText = "Pr"
            colonna11.Name = "Provincia"
            colonna11.Width = 30

            Dim colonna14 As New DataGridViewTextBoxColumn
            colonna14.DataPropertyName = "Stato"
            colonna14.HeaderText = "Stato"
            colonna14.Name = "Stato"
            colonna14.Width = 70

            Dim colonna13 As New DataGridViewTextBoxColumn
            colonna13.DataPropertyName = "ZonaDestinazione"
            colonna13.HeaderText = "Zona"
            colonna13.Name = "ZonaDestinazione"
            colonna13.MinimumWidth = 70

            Dim colonna16 As New DataGridViewTextBoxColumn
            colonna16.DataPropertyName = "PartitaIva"
            colonna16.HeaderText = "P.Iva"
            colonna16.Name = "PartitaIva"
            colonna16.Width = 100

            Dim colonna17 As New DataGridViewTextBoxColumn
            colonna17.DataPropertyName = "CodiceFiscale"
            colonna17.HeaderText = "C.F."
            colonna17.Name = "CodiceFiscale"
            colonna17.Width = 120

            Dim colonna18 As New DataGridViewTextBoxColumn
            colonna18.DataPropertyName = "CodiceUfficio"
            colonna18.HeaderText = "Ident. FE"
            colonna18.Name = "CodiceUfficio"
            colonna18.Width = 80

            Dim colonna19 As New DataGridViewTextBoxColumn
            colonna19.DataPropertyName = "PEC"
            colonna19.HeaderText = "PEC"
            colonna19.Name = "PEC"
            colonna19.MinimumWidth = 100
            ' This auto-size mode does not last: PEC ends up at position 14, which the final loop
            ' does not skip, so it is switched to Fill there.
            colonna19.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader


            Dim colonna26 As New DataGridViewTextBoxColumn
            colonna26.DataPropertyName = "TelefonoUfficio"
            colonna26.HeaderText = "Tel. Uff."
            colonna26.Name = "TelefonoUfficio"
            colonna26.MinimumWidth = 90

            Dim colonna25 As New DataGridViewTextBoxColumn
            colonna25.DataPropertyName = "TelefonoCasa"
            colonna25.HeaderText = "Tel. Casa"
            colonna25.Name = "TelefonoCasa"
            colonna25.MinimumWidth = 90

            Dim colonna23 As New DataGridViewTextBoxColumn
            colonna23.DataPropertyName = "CellulareUfficio"
            colonna23.HeaderText = "Cell. Uff."
            colonna23.Name = "CellulareUfficio"
            colonna23.MinimumWidth = 90

            Dim colonna22 As New DataGridViewTextBoxColumn
            colonna22.DataPropertyName = "CellularePrivato"
            colonna22.HeaderText = "Cell. Casa"
            colonna22.Name = "CellularePrivato"
            colonna22.MinimumWidth = 90

            Dim colonna28 As New DataGridViewTextBoxColumn
            colonna28.DataPropertyName = "Fax"
            colonna28.HeaderText = "Fax"
            colonna28.Name = "Fax"
            colonna28.MinimumWidth = 80

            Dim colonna20 As New DataGridViewTextBoxColumn
            colonna20.DataPropertyName = "Email1"
            colonna20.HeaderText = "Email 1"
            colonna20.Name = "Email1"
            colonna20.MinimumWidth = 100
            ' The two Email columns stay at AllCellsExceptHeader because positions 20 and 21 are
            ' skipped by the final loop; they widen to their longest address instead of sharing
            ' the free space.
            colonna20.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader

            Dim colonna21 As New DataGridViewTextBoxColumn
            colonna21.DataPropertyName = "Email2"
            colonna21.HeaderText = "Email 2"
            colonna21.Name = "Email2"
            colonna21.MinimumWidth = 100
            colonna21.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader

            Dim colonna30 As New DataGridViewTextBoxColumn
            colonna30.DataPropertyName = "SitoWeb1"
            colonna30.HeaderText = "Sito Web 1"
            colonna30.Name = "SitoWeb1"
            colonna30.MinimumWidth = 130

            Dim colonna31 As New DataGridViewTextBoxColumn
            colonna31.DataPropertyName = "SitoWeb2"
            colonna31.HeaderText = "Sito Web 2"
            colonna31.Name = "SitoWeb2"
            colonna31.MinimumWidth = 130

            Dim colonna32 As New DataGridViewTextBoxColumn
            colonna32.DataPropertyName = "Campo1"
            ' The header is the label text without its last three characters, so a label "Colore :
            ' " of nine characters gives "Colore". A label shorter than three characters gives Mid
            ' a negative length, which raises an exception and ends in the Catch below.
            colonna32.HeaderText = Mid(LabelCampo1.Text, 1, Len(LabelCampo1.Text) - 3)
            colonna32.Name = "Campo1"
            colonna32.MinimumWidth = 100

            Dim colonna33 As New DataGridViewTextBoxColumn
            colonna33.DataPropertyName = "Campo2"
            colonna33.HeaderText = Mid(LabelCampo2.Text, 1, Len(LabelCampo2.Text) - 3)
            colonna33.Name = "Campo2"
            colonna33.MinimumWidth = 100

            Dim colonna34 As New DataGridViewTextBoxColumn
            colonna34.DataPropertyName = "Campo3"
            colonna34.HeaderText = Mid(LabelCampo3.Text, 1, Len(LabelCampo3.Text) - 3)
            colonna34.Name = "Campo3"
            colonna34.MinimumWidth = 100

            Dim colonna35 As New DataGridViewTextBoxColumn
            colonna35.DataPropertyName = "Campo4"
            colonna35.HeaderText = Mid(LabelCampo4.Text, 1, Len(LabelCampo4.Text) - 3)
            colonna35.Name = "Campo4"
            colonna35.MinimumWidth = 100

            Dim colonna36 As New DataGridViewTextBoxColumn
            colonna36.DataPropertyName = "Campo5"
            colonna36.HeaderText = Mid(LabelCampo5.Text, 1, Len(LabelCampo5.Text) - 3)
            colonna36.Name = "Campo5"
            colonna36.MinimumWidth = 100

            Dim colonna37 As New DataGridViewTextBoxColumn
            colonna37.DataPropertyName = "Campo6"
            colonna37.HeaderText = Mid(LabelCampo6.Text, 1, Len(LabelCampo6.Text) - 3)
            colonna37.Name = "Campo6"
            colonna37.MinimumWidth = 100

            Dim colonna38 As New DataGridViewTextBoxColumn
            colonna38.DataPropertyName = "Campo7"
            colonna38.HeaderText = Mid(LabelCampo7.Text, 1, Len(LabelCampo7.Text) - 3)
            colonna38.Name = "Campo7"
            colonna38.MinimumWidth = 100

            Dim colonna39 As New DataGridViewTextBoxColumn
            colonna39.DataPropertyName = "Campo8"
            colonna39.HeaderText = Mid(LabelCampo8.Text, 1, Len(LabelCampo8.Text) - 3)
            colonna39.Name = "Campo8"
            colonna39.MinimumWidth = 100

            Dim colonna40 As New DataGridViewTextBoxColumn
            colonna40.DataPropertyName = "Campo9"
            colonna40.HeaderText = Mid(LabelCampo9.Text, 1, Len(LabelCampo9.Text) - 3)
            colonna40.Name = "Campo9"
            colonna40.MinimumWidth = 100

            Dim colonna41 As New DataGridViewTextBoxColumn
            colonna41.DataPropertyName = "Agente"
            colonna41.HeaderText = "Agente"
            colonna41.Name = "Agente"
            colonna41.MinimumWidth = 120

            ' The Attiva flag is shown as a checkbox column with a blank header; it is placed
            ' second to last, outside the range of the final sizing loop.
            Dim colonna3 As New DataGridViewCheckBoxColumn
            colonna3.DataPropertyName = "Attiva"
            colonna3.HeaderText = " "
            colonna3.Name = "Attiva"
            colonna3.DefaultCellStyle.BackColor = Color.LightYellow
            colonna3.Width = 25

            ' An unbound image column: DataPropertyName is empty, so every row shows the same
            ' image taken from PulsantePerImmagine instead of a database value.
            Dim colonna43 As New DataGridViewImageColumn
            colonna43.Image = PulsantePerImmagine.Image
            colonna43.DataPropertyName = ""
            colonna43.HeaderText = ""
            colonna43.Name = ""
            colonna43.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            colonna43.Width = 25

            ' The insert order fixes the column indexes used everywhere below: 0 Indice, 1 Codice,
            ' 2 Ragione Sociale, 10 Zona, 15 to 19 phones and fax, 20 and 21 email, 22 and 23 web,
            ' 24 to 32 Campo1 to Campo9, 33 Agente, 34 Attiva, 35 image. Moving a column means
            ' updating the visibility indexes and the Select Case list together with it.
            Griglia.Columns.Insert(0, colonna1)
            Griglia.Columns.Insert(1, colonna2)
            Griglia.Columns.Insert(2, colonna4)
            Griglia.Columns.Insert(3, colonna5)
            Griglia.Columns.Insert(4, colonna6)
            Griglia.Columns.Insert(5, colonna7)
            Griglia.Columns.Insert(6, colonna9)
            Griglia.Columns.Insert(7, colonna10)
            Griglia.Columns.Insert(8, colonna11)
            Griglia.Columns.Insert(9, colonna14)
            Griglia.Columns.Insert(10, colonna13)
            Griglia.Columns.Insert(11, colonna16)
            Griglia.Columns.Insert(12, colonna17)
            Griglia.Columns.Insert(13, colonna18)
            Griglia.Columns.Insert(14, colonna19)
            Griglia.Columns.Insert(15, colonna25)
            Griglia.Columns.Insert(16, colonna26)
            Griglia.Columns.Insert(17, colonna22)
            Griglia.Columns.Insert(18, colonna23)
            Griglia.Columns.Insert(19, colonna28)
            Griglia.Columns.Insert(20, colonna20)
            Griglia.Columns.Insert(21, colonna21)
            Griglia.Columns.Insert(22, colonna30)
            Griglia.Columns.Insert(23, colonna31)
            Griglia.Columns.Insert(24, colonna32)
            Griglia.Columns.Insert(25, colonna33)
            Griglia.Columns.Insert(26, colonna34)
            Griglia.Columns.Insert(27, colonna35)
            Griglia.Columns.Insert(28, colonna36)
            Griglia.Columns.Insert(29, colonna37)
            Griglia.Columns.Insert(30, colonna38)
            Griglia.Columns.Insert(31, colonna39)
            Griglia.Columns.Insert(32, colonna40)
            Griglia.Columns.Insert(33, colonna41)
            Griglia.Columns.Insert(34, colonna3)
            Griglia.Columns.Insert(35, colonna43)

            ' Binding happens only after all columns exist; with auto-generation off, each column
            ' is filled from the DataView field named in its DataPropertyName.
            Griglia.DataSource = ds.Tables("TabellaAnagrafiche").DefaultView

        Catch ex As System.Exception

            ' After the message, the grid is shown again and the rest of the setup is skipped.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub

        Finally

        End Try

        ' The key column is always hidden, while Codice and Ragione Sociale are always shown,
        ' whatever the checkboxes say.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(1).Visible = True
        Griglia.Columns(2).Visible = True

        ' Each optional column is only ever hidden here, never shown; this depends on the grid
        ' having just been rebuilt with every new column visible by default.
        If VisualizzaNome.Checked = False Then Griglia.Columns(3).Visible = False
        If VisualizzaCognome.Checked = False Then Griglia.Columns(4).Visible = False
        If VisualizzaIndirizzo.Checked = False Then Griglia.Columns(5).Visible = False
        If VisualizzaCap.Checked = False Then Griglia.Columns(6).Visible = False
        If VisualizzaComune.Checked = False Then Griglia.Columns(7).Visible = False
        If VisualizzaProvincia.Checked = False Then Griglia.Columns(8).Visible = False
        If VisualizzaStato.Checked = False Then Griglia.Columns(9).Visible = False
        ' The Zona column is hidden on every run; it stays in the grid and in the data, and there
        ' is no checkbox for it.
        Griglia.Columns(10).Visible = False
        If VisualizzaPIva.Checked = False Then Griglia.Columns(11).Visible = False
        If VisualizzaCodiceFiscale.Checked = False Then Griglia.Columns(12).Visible = False
        If VisualizzaCodiceIdentificativoFE.Checked = False Then Griglia.Columns(13).Visible = False
        If VisualizzaPEC.Checked = False Then Griglia.Columns(14).Visible = False


        ' One Recapiti checkbox controls all five phone and fax columns, positions 15 to 19.
        If VisualizzaRecapiti.Checked = False Then

            Griglia.Columns(15).Visible = False
            Griglia.Columns(16).Visible = False
            Griglia.Columns(17).Visible = False
            Griglia.Columns(18).Visible = False
            Griglia.Columns(19).Visible = False

        End If

        ' The two email columns are hidden or shown as a pair, and so are the two web columns
        ' below.
        If VisualizzaEmail.Checked = False Then

            Griglia.Columns(20).Visible = False
            Griglia.Columns(21).Visible = False

        End If

        If VisualizzaWeb.Checked = False Then

            Griglia.Columns(22).Visible = False
            Griglia.Columns(23).Visible = False

        End If

        ' Each Campo checkbox maps to position 23 plus its number, so Campo1 is 24 and Campo9 is
        ' 32.
        If VisualizzaCampo1.Checked = False Then Griglia.Columns(24).Visible = False
        If VisualizzaCampo2.Checked = False Then Griglia.Columns(25).Visible = False
        If VisualizzaCampo3.Checked = False Then Griglia.Columns(26).Visible = False
        If VisualizzaCampo4.Checked = False Then Griglia.Columns(27).Visible = False
        If VisualizzaCampo5.Checked = False Then Griglia.Columns(28).Visible = False
        If VisualizzaCampo6.Checked = False Then Griglia.Columns(29).Visible = False
        If VisualizzaCampo7.Checked = False Then Griglia.Columns(30).Visible = False
        If VisualizzaCampo8.Checked = False Then Griglia.Columns(31).Visible = False
        If VisualizzaCampo9.Checked = False Then Griglia.Columns(32).Visible = False

        If VisualizzaAgente.Checked = False Then Griglia.Columns(33).Visible = False


        ' The count is taken from the grid rows after binding and filtering; the sort that follows
        ' changes the order but not the number.
        LabelAnagraficheVisualizzate.Text = "Anagrafiche visualizzate: " & Griglia.RowCount
        ' The sort column and direction are read back through CaricaOrdinamentoGriglia using the
        ' form name and the grid name as keys, so each rebuild restores the stored ordering
        ' instead of the order in which the query returned the rows.
        Griglia.Sort(Griglia.Columns(CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")), CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento"))
        ' The grid becomes visible only after columns, binding, visibility and sort are done, so
        ' the intermediate states are never drawn.
        Griglia.Visible = True

        ' The loop stops at ColumnCount - 3, which leaves out the last two columns (Attiva
        ' checkbox and image) so they keep their 25-pixel widths. With 36 columns it runs from 0
        ' to 33.
        For i As Integer = 0 To Griglia.ColumnCount - 3

            Select Case i
                ' The skipped positions are the fixed-width columns (Codice 1, Cap 6, Provincia 8,
                ' Stato 9, P.Iva 11, C.F. 12, Ident. FE 13) and the two auto-sized email columns
                ' 20 and 21. Every other column, hidden ones included, shares the free width in
                ' Fill mode.
                Case 1, 6, 8, 9, 11, 12, 13, 20, 21
                Case Else
                    Griglia.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End Select

        Next

        ' Clearing the selection leaves no row highlighted after the rebuild, so nothing is picked
        ' until the user clicks.
        Griglia.ClearSelection()

    End Sub

End Class
