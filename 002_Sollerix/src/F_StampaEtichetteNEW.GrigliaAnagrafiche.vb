' Loads address-book records from TabellaAnagrafiche into this form's grid, using a SQL filter
' copied from one of two other forms. When the shared caller name says the request came from
' F_SchedaAnagrafica, only that form's current Codice is matched. Otherwise the type, active-flag
' and text boxes of F_ElencoAnagrafiche are used, with either prefix or substring matching. The
' grid is cleared and given 34 hand-built, bound columns. The sort order saved for the list form's
' grid is then applied.
Imports System.Drawing.Printing

Partial Public Class F_StampaEtichetteNEW
    Inherits Form

    ''' <summary>
    ''' Call it whenever the grid must reflect the calling form's current filters; each call
    ''' rebuilds the grid from scratch. The SQL text is built first. The query and column
    ''' construction sit inside one Try, so a failed query or header leaves the grid with no columns
    ''' and no data source. The saved sort is still attempted after the Try. Filter values are read
    ''' straight from the controls of F_SchedaAnagrafica or F_ElencoAnagrafiche, so those forms must
    ''' have their controls created before this runs.
    ''' </summary>
    Public Sub AggiornaGrigliaAnagrafiche()

        ' The data source is removed before rows and columns are cut, because a WinForms grid that
        ' is bound to data throws when RowCount or ColumnCount is set.
        Griglia.Visible = False
        Griglia.DataSource = Nothing

        ' Reduces the old unbound rows to one before the column count is set to zero.
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Removing every column lets the fixed-index inserts further down start from an empty
        ' grid; any leftover columns would be shifted right and their names duplicated.
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' Must be off before DataSource is set, or binding the result of "select *" would add a
        ' column for every table field beside the 34 built here.
        Griglia.AutoGenerateColumns = False

        ' One variable per grid column; each is created and configured inside the Try, and none is
        ' added to the grid until all have been built.
        Dim Colonna_Indice As DataGridViewTextBoxColumn
        Dim Colonna_Codice As DataGridViewTextBoxColumn
        Dim Colonna_RagioneSociale As DataGridViewTextBoxColumn
        Dim Colonna_Nome As DataGridViewTextBoxColumn
        Dim Colonna_Cognome As DataGridViewTextBoxColumn
        Dim Colonna_Indirizzo As DataGridViewTextBoxColumn
        Dim Colonna_Cap As DataGridViewTextBoxColumn
        Dim Colonna_Comune As DataGridViewTextBoxColumn
        Dim Colonna_Provincia As DataGridViewTextBoxColumn
        Dim Colonna_Stato As DataGridViewTextBoxColumn
        Dim Colonna_PartitaIva As DataGridViewTextBoxColumn
        Dim Colonna_CodiceFiscale As DataGridViewTextBoxColumn
        Dim Colonna_CodiceIdentificativoFE As DataGridViewTextBoxColumn
        Dim Colonna_PEC As DataGridViewTextBoxColumn
        Dim Colonna_TelefonoUfficio As DataGridViewTextBoxColumn
        Dim Colonna_TelefonoCasa As DataGridViewTextBoxColumn
        Dim Colonna_CellulareUfficio As DataGridViewTextBoxColumn
        Dim Colonna_CellularePrivato As DataGridViewTextBoxColumn
        Dim Colonna_Fax As DataGridViewTextBoxColumn
        Dim Colonna_Email1 As DataGridViewTextBoxColumn
        Dim Colonna_Email2 As DataGridViewTextBoxColumn
        Dim Colonna_SitoWeb1 As DataGridViewTextBoxColumn
        Dim Colonna_SitoWeb2 As DataGridViewTextBoxColumn
        Dim Colonna_Campo1 As DataGridViewTextBoxColumn
        Dim Colonna_Campo2 As DataGridViewTextBoxColumn
        Dim Colonna_Campo3 As DataGridViewTextBoxColumn
        Dim Colonna_Campo4 As DataGridViewTextBoxColumn
        Dim Colonna_Campo5 As DataGridViewTextBoxColumn
        Dim Colonna_Campo6 As DataGridViewTextBoxColumn
        Dim Colonna_Campo7 As DataGridViewTextBoxColumn
        Dim Colonna_Campo8 As DataGridViewTextBoxColumn
        Dim Colonna_Campo9 As DataGridViewTextBoxColumn
        Dim Colonna_CodiceAgente As DataGridViewTextBoxColumn
        Dim Colonna_Attiva As DataGridViewCheckBoxColumn

        ' Every condition added below begins with " and ", so clauses simply chain onto this
        ' WHERE. "indice > 0" keeps only rows with a positive index.
        Dim Filtro As String = "select * from TabellaAnagrafiche where indice > 0 "

        ' The caller name is a shared field set elsewhere; any value other than
        ' "F_SchedaAnagrafica" takes the list-form path.
        If DichiarazioniGenerali.g_ChiChiamaStampaEtichetteNEW = "F_SchedaAnagrafica" Then
            ' Exact match on one code, with single quotes doubled, e.g. O'Neil becomes 'O''Neil'.
            ' None of the list form's filters, the agent filter included, apply on this path.
            Filtro &= " and Codice = '" & Replace(F_SchedaAnagrafica.Codice.Text, "'", "''") & "' "
        Else
            ' The two checkboxes are tested independently. If both are ticked, both clauses are
            ' added and no row can satisfy Attiva = 1 and Attiva = 0 together. If neither is
            ' ticked, active and inactive records both pass.
            If F_ElencoAnagrafiche.SoloAttivi.Checked Then Filtro &= " and Attiva = 1 "
            If F_ElencoAnagrafiche.SoloNonAttivi.Checked Then Filtro &= " and Attiva = 0 "

            ' The checkbox picks the matching style: checked means every non-empty box must match
            ' the start of its column; unchecked means it may match anywhere in it.
            If F_ElencoAnagrafiche.CercaIniziali.Checked = True Then

                ' "Tutti" adds no condition. Any text other than the four listed types also adds
                ' none, so every type passes.
                If F_ElencoAnagrafiche.Tipologia.Text <> "Tutti" Then
                    If F_ElencoAnagrafiche.Tipologia.Text = "Clienti" Then Filtro &= " and Cliente = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Fornitori" Then Filtro &= " and Fornitore = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Vettori" Then Filtro &= " and Vettore = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Dipendenti" Then Filtro &= " and Dipendente = 1 "
                End If
                ' Prefix test built from the typed length, e.g. Codice "AB" gives " and
                ' left(Codice,2) = 'AB' ". The length counts the raw text, while the compared
                ' value goes through ConvertiInStringa.
                If F_ElencoAnagrafiche.Codice.Text <> "" Then Filtro &= " and left(Codice," & Len(F_ElencoAnagrafiche.Codice.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Codice.Text) & "' "
                If F_ElencoAnagrafiche.RagioneSociale.Text <> "" Then Filtro &= " and left(RagioneSociale," & Len(F_ElencoAnagrafiche.RagioneSociale.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.RagioneSociale.Text) & "' "
                If F_ElencoAnagrafiche.Nome.Text <> "" Then Filtro &= " and left(Nome," & Len(F_ElencoAnagrafiche.Nome.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Nome.Text) & "' "
                If F_ElencoAnagrafiche.Cognome.Text <> "" Then Filtro &= " and left(Cognome," & Len(F_ElencoAnagrafiche.Cognome.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Cognome.Text) & "' "
                If F_ElencoAnagrafiche.Indirizzo.Text <> "" Then Filtro &= " and left(Indirizzo," & Len(F_ElencoAnagrafiche.Indirizzo.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Indirizzo.Text) & "' "
                If F_ElencoAnagrafiche.Cap.Text <> "" Then Filtro &= " and left(Cap," & Len(F_ElencoAnagrafiche.Cap.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Cap.Text) & "' "
                If F_ElencoAnagrafiche.Provincia.Text <> "" Then Filtro &= " and left(Provincia," & Len(F_ElencoAnagrafiche.Provincia.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Provincia.Text) & "' "
                If F_ElencoAnagrafiche.Comune.Text <> "" Then Filtro &= " and left(Comune," & Len(F_ElencoAnagrafiche.Comune.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Comune.Text) & "' "
                If F_ElencoAnagrafiche.Stato.Text <> "" Then Filtro &= " and left(Stato," & Len(F_ElencoAnagrafiche.Stato.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Stato.Text) & "' "
                If F_ElencoAnagrafiche.PartitaIva.Text <> "" Then Filtro &= " and left(PartitaIva," & Len(F_ElencoAnagrafiche.PartitaIva.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.PartitaIva.Text) & "' "
                If F_ElencoAnagrafiche.CodiceFiscale.Text <> "" Then Filtro &= " and left(CodiceFiscale," & Len(F_ElencoAnagrafiche.CodiceFiscale.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.CodiceFiscale.Text) & "' "
                ' The electronic-invoice identifier box is matched against the CodiceUfficio
                ' column. The grid column for it is bound to the same field.
                If F_ElencoAnagrafiche.CodiceIdentificativoFE.Text <> "" Then Filtro &= " and left(CodiceUfficio," & Len(F_ElencoAnagrafiche.CodiceIdentificativoFE.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.CodiceIdentificativoFE.Text) & "' "
                If F_ElencoAnagrafiche.PEC.Text <> "" Then Filtro &= " and left(PEC," & Len(F_ElencoAnagrafiche.PEC.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.PEC.Text) & "' "
                ' One contacts box is tested against all five phone and fax columns. The ORs are
                ' wrapped in parentheses so they stay a single AND term, e.g. "33" keeps a row if
                ' any of the five starts with "33".
                If F_ElencoAnagrafiche.Recapiti.Text <> "" Then Filtro &= " and (left(TelefonoCasa," & Len(F_ElencoAnagrafiche.Recapiti.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "' or left(TelefonoUfficio," & Len(F_ElencoAnagrafiche.Recapiti.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "' or left(CellularePrivato," & Len(F_ElencoAnagrafiche.Recapiti.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "' or left(CellulareUfficio," & Len(F_ElencoAnagrafiche.Recapiti.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "' or left(Fax," & Len(F_ElencoAnagrafiche.Recapiti.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "')"
                ' Same pattern for the two email columns: a row passes if either one starts with
                ' the typed text.
                If F_ElencoAnagrafiche.Email.Text <> "" Then Filtro &= " and (left(Email1," & Len(F_ElencoAnagrafiche.Email.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Email.Text) & "' or left(Email2," & Len(F_ElencoAnagrafiche.Email.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Email.Text) & "')"
                If F_ElencoAnagrafiche.Web.Text <> "" Then Filtro &= " and (left(SitoWeb1," & Len(F_ElencoAnagrafiche.Web.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Web.Text) & "' or left(SitoWeb2," & Len(F_ElencoAnagrafiche.Web.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Web.Text) & "')"
                ' The nine generic fields each have their own box and column, matched one to one.
                If F_ElencoAnagrafiche.Campo1.Text <> "" Then Filtro &= " and left(Campo1," & Len(F_ElencoAnagrafiche.Campo1.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo1.Text) & "' "
                If F_ElencoAnagrafiche.Campo2.Text <> "" Then Filtro &= " and left(Campo2," & Len(F_ElencoAnagrafiche.Campo2.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo2.Text) & "' "
                If F_ElencoAnagrafiche.Campo3.Text <> "" Then Filtro &= " and left(Campo3," & Len(F_ElencoAnagrafiche.Campo3.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo3.Text) & "' "
                If F_ElencoAnagrafiche.Campo4.Text <> "" Then Filtro &= " and left(Campo4," & Len(F_ElencoAnagrafiche.Campo4.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo4.Text) & "' "
                If F_ElencoAnagrafiche.Campo5.Text <> "" Then Filtro &= " and left(Campo5," & Len(F_ElencoAnagrafiche.Campo5.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo5.Text) & "' "
                If F_ElencoAnagrafiche.Campo6.Text <> "" Then Filtro &= " and left(Campo6," & Len(F_ElencoAnagrafiche.Campo6.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo6.Text) & "' "
                If F_ElencoAnagrafiche.Campo7.Text <> "" Then Filtro &= " and left(Campo7," & Len(F_ElencoAnagrafiche.Campo7.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo7.Text) & "' "
                If F_ElencoAnagrafiche.Campo8.Text <> "" Then Filtro &= " and left(Campo8," & Len(F_ElencoAnagrafiche.Campo8.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo8.Text) & "' "
                If F_ElencoAnagrafiche.Campo9.Text <> "" Then Filtro &= " and left(Campo9," & Len(F_ElencoAnagrafiche.Campo9.Text) & ") = '" & ConvertiInStringa(F_ElencoAnagrafiche.Campo9.Text) & "' "

            Else
                ' Same type mapping as in the prefix branch. Only the text conditions that follow
                ' differ.
                If F_ElencoAnagrafiche.Tipologia.Text <> "Tutti" Then
                    If F_ElencoAnagrafiche.Tipologia.Text = "Clienti" Then Filtro &= " and Cliente = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Fornitori" Then Filtro &= " and Fornitore = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Vettori" Then Filtro &= " and Vettore = 1 "
                    If F_ElencoAnagrafiche.Tipologia.Text = "Dipendenti" Then Filtro &= " and Dipendente = 1 "
                End If
                ' Substring match, e.g. Codice "AB" gives " and Codice like '%AB%' ", which keeps
                ' codes such as "XABY".
                If F_ElencoAnagrafiche.Codice.Text <> "" Then Filtro &= " and Codice like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Codice.Text) & "%' "
                If F_ElencoAnagrafiche.RagioneSociale.Text <> "" Then Filtro &= " and RagioneSociale like '%" & ConvertiInStringa(F_ElencoAnagrafiche.RagioneSociale.Text) & "%' "
                If F_ElencoAnagrafiche.Nome.Text <> "" Then Filtro &= " and Nome like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Nome.Text) & "%' "
                If F_ElencoAnagrafiche.Cognome.Text <> "" Then Filtro &= " and Cognome like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Cognome.Text) & "%' "
                If F_ElencoAnagrafiche.Indirizzo.Text <> "" Then Filtro &= " and Indirizzo like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Indirizzo.Text) & "%' "
                If F_ElencoAnagrafiche.Cap.Text <> "" Then Filtro &= " and Cap like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Cap.Text) & "%' "
                If F_ElencoAnagrafiche.Provincia.Text <> "" Then Filtro &= " and Provincia like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Provincia.Text) & "%' "
                If F_ElencoAnagrafiche.Comune.Text <> "" Then Filtro &= " and Comune like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Comune.Text) & "%' "
                If F_ElencoAnagrafiche.Stato.Text <> "" Then Filtro &= " and Stato like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Stato.Text) & "%' "
                If F_ElencoAnagrafiche.PartitaIva.Text <> "" Then Filtro &= " and PartitaIva like '%" & ConvertiInStringa(F_ElencoAnagrafiche.PartitaIva.Text) & "%' "
                If F_ElencoAnagrafiche.CodiceFiscale.Text <> "" Then Filtro &= " and CodiceFiscale like '%" & ConvertiInStringa(F_ElencoAnagrafiche.CodiceFiscale.Text) & "%' "
                If F_ElencoAnagrafiche.CodiceIdentificativoFE.Text <> "" Then Filtro &= " and CodiceUfficio like '%" & ConvertiInStringa(F_ElencoAnagrafiche.CodiceIdentificativoFE.Text) & "%' "
                If F_ElencoAnagrafiche.PEC.Text <> "" Then Filtro &= " and PEC like '%" & ConvertiInStringa(F_ElencoAnagrafiche.PEC.Text) & "%' "
                ' Substring version of the contacts test: a row passes if any of the five phone or
                ' fax columns contains the text.
                If F_ElencoAnagrafiche.Recapiti.Text <> "" Then Filtro &= " and (TelefonoCasa like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "%' or TelefonoUfficio like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "%' or CellularePrivato like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "%' or CellulareUfficio like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "%' or Fax like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Recapiti.Text) & "%')"
                ' A row passes if either email column contains the text.
                If F_ElencoAnagrafiche.Email.Text <> "" Then Filtro &= " and (Email1 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Email.Text) & "%' or Email2 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Email.Text) & "%')"
                If F_ElencoAnagrafiche.Web.Text <> "" Then Filtro &= " and (SitoWeb1 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Web.Text) & "%' or SitoWeb2 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Web.Text) & "%')"
                If F_ElencoAnagrafiche.Campo1.Text <> "" Then Filtro &= " and Campo1 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo1.Text) & "%' "
                If F_ElencoAnagrafiche.Campo2.Text <> "" Then Filtro &= " and Campo2 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo2.Text) & "%' "
                If F_ElencoAnagrafiche.Campo3.Text <> "" Then Filtro &= " and Campo3 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo3.Text) & "%' "
                If F_ElencoAnagrafiche.Campo4.Text <> "" Then Filtro &= " and Campo4 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo4.Text) & "%' "
                If F_ElencoAnagrafiche.Campo5.Text <> "" Then Filtro &= " and Campo5 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo5.Text) & "%' "
                If F_ElencoAnagrafiche.Campo6.Text <> "" Then Filtro &= " and Campo6 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo6.Text) & "%' "
                If F_ElencoAnagrafiche.Campo7.Text <> "" Then Filtro &= " and Campo7 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo7.Text) & "%' "
                If F_ElencoAnagrafiche.Campo8.Text <> "" Then Filtro &= " and Campo8 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo8.Text) & "%' "
                If F_ElencoAnagrafiche.Campo9.Text <> "" Then Filtro &= " and Campo9 like '%" & ConvertiInStringa(F_ElencoAnagrafiche.Campo9.Text) & "%' "
            End If

            ' Applied after either matching style, and always as an exact match on the agent code,
            ' with single quotes doubled.
            If F_ElencoAnagrafiche.CodiceAgente.Text <> "" Then Filtro = Filtro & " and CodiceAgente = '" & Replace(F_ElencoAnagrafiche.CodiceAgente.Text, "'", "''") & "' "

        End If

        Try

            Dim SqlDS As New DataSet
            ' The adapter uses the shared connection. Fill opens a closed connection for the query
            ' and closes it again afterwards.
            Dim Comando As New OleDb.OleDbDataAdapter(Filtro, DichiarazioniGenerali.ConnessioneDB)
            ' Filling under the name "TabellaAnagrafiche" is required, because the binding at the
            ' end looks the table up by that name.
            Comando.Fill(SqlDS, "TabellaAnagrafiche")

            Colonna_Indice = New DataGridViewTextBoxColumn()
            With Colonna_Indice
                ' DataPropertyName ties the column to a field of the result. Name is the key by
                ' which other code can find the column in Griglia.Columns.
                .DataPropertyName = "Indice"
                .HeaderText = "Indice"
                .Name = "Indice"
            End With

            Colonna_Codice = New DataGridViewTextBoxColumn()
            With Colonna_Codice
                .DataPropertyName = "Codice"
                .HeaderText = "Codice"
                .Name = "Codice"
                ' Columns given Width keep that fixed size. Columns given MinimumWidth may grow
                ' but never shrink below that value.
                .Width = 55
            End With

            Colonna_RagioneSociale = New DataGridViewTextBoxColumn()
            With Colonna_RagioneSociale
                .DataPropertyName = "RagioneSociale"
                .HeaderText = "Ragione Sociale"
                .Name = "RagioneSociale"
                .MinimumWidth = 250
            End With

            Colonna_Nome = New DataGridViewTextBoxColumn()
            With Colonna_Nome
                .DataPropertyName = "Nome"
                .HeaderText = "Nome"
                .Name = "Nome"
                .MinimumWidth = 80
            End With

            Colonna_Cognome = New DataGridViewTextBoxColumn()
            With Colonna_Cognome
                .DataPropertyName = "Cognome"
                .HeaderText = "Cognome"
                .Name = "Cognome"
                .MinimumWidth = 80
            End With

            Colonna_Indirizzo = New DataGridViewTextBoxColumn()
            With Colonna_Indirizzo
                .DataPropertyName = "Indirizzo"
                .HeaderText = "Indirizzo"
                .Name = "Indirizzo"
                .MinimumWidth = 150
            End With

            Colonna_Cap = New DataGridViewTextBoxColumn()
            With Colonna_Cap
                .DataPropertyName = "Cap"
                .HeaderText = "Cap"
                .Name = "Cap"
                .Width = 45
            End With

            Colonna_Comune = New DataGridViewTextBoxColumn()
            With Colonna_Comune
                .DataPropertyName = "Comune"
                .HeaderText = "Comune"
                .Name = "Comune"
                .MinimumWidth = 80
            End With

            Colonna_Provincia = New DataGridViewTextBoxColumn()
            With Colonna_Provincia
                .DataPropertyName = "Provincia"
                .HeaderText = "Pr"
                .Name = "Provincia"
                .Width = 30
            End With

            Colonna_Stato = New DataGridViewTextBoxColumn()
            With Colonna_Stato
                .DataPropertyName = "Stato"
                .HeaderText = "Stato"
                .Name = "Stato"
                .Width = 70
            End With

            Colonna_PartitaIva = New DataGridViewTextBoxColumn()
            With Colonna_PartitaIva
                .DataPropertyName = "PartitaIva"
                .HeaderText = "P.Iva"
                .Name = "PartitaIva"
                .Width = 100
            End With

            Colonna_CodiceFiscale = New DataGridViewTextBoxColumn()
            With Colonna_CodiceFiscale
                .DataPropertyName = "CodiceFiscale"
                .HeaderText = "C.F."
                .Name = "CodiceFiscale"
                .Width = 120
            End With

            Colonna_CodiceIdentificativoFE = New DataGridViewTextBoxColumn()
            With Colonna_CodiceIdentificativoFE
                .DataPropertyName = "CodiceUfficio"
                .HeaderText = "Ident. FE"
                .Name = "CodiceUfficio"
                .Width = 80
            End With

            Colonna_PEC = New DataGridViewTextBoxColumn()
            With Colonna_PEC
                .DataPropertyName = "PEC"
                .HeaderText = "PEC"
                .Name = "PEC"
                .MinimumWidth = 100
                ' PEC and both email columns size themselves to their longest cell value, ignoring
                ' the header, but never go below 100.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
            End With

            Colonna_TelefonoUfficio = New DataGridViewTextBoxColumn()
            With Colonna_TelefonoUfficio
                .DataPropertyName = "TelefonoUfficio"
                .HeaderText = "Tel. Uff."
                .Name = "TelefonoUfficio"
                .MinimumWidth = 90
            End With

            Colonna_TelefonoCasa = New DataGridViewTextBoxColumn()
            With Colonna_TelefonoCasa
                .DataPropertyName = "TelefonoCasa"
                .HeaderText = "Tel. Casa"
                .Name = "TelefonoCasa"
                .MinimumWidth = 90
            End With

            Colonna_CellulareUfficio = New DataGridViewTextBoxColumn()
            With Colonna_CellulareUfficio
                .DataPropertyName = "CellulareUfficio"
                .HeaderText = "Cell. Uff."
                .Name = "CellulareUfficio"
                .MinimumWidth = 90
            End With

            Colonna_CellularePrivato = New DataGridViewTextBoxColumn()
            With Colonna_CellularePrivato
                .DataPropertyName = "CellularePrivato"
                .HeaderText = "Cell. Casa"
                .Name = "CellularePrivato"
                .MinimumWidth = 90
            End With

            Colonna_Fax = New DataGridViewTextBoxColumn()
            With Colonna_Fax
                .DataPropertyName = "Fax"
                .HeaderText = "Fax"
                .Name = "Fax"
                .MinimumWidth = 80
            End With

            Colonna_Email1 = New DataGridViewTextBoxColumn()
            With Colonna_Email1
                .DataPropertyName = "Email1"
                .HeaderText = "Email 1"
                .Name = "Email1"
                .MinimumWidth = 100
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
            End With

            Colonna_Email2 = New DataGridViewTextBoxColumn()
            With Colonna_Email2
                .DataPropertyName = "Email2"
                .HeaderText = "Email 2"
                .Name = "Email2"
                .MinimumWidth = 100
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
            End With

            Colonna_SitoWeb1 = New DataGridViewTextBoxColumn()
            With Colonna_SitoWeb1
                .DataPropertyName = "SitoWeb1"
                .HeaderText = "Sito Web 1"
                .Name = "SitoWeb1"
                .MinimumWidth = 130
            End With

            Colonna_SitoWeb2 = New DataGridViewTextBoxColumn()
            With Colonna_SitoWeb2
                .DataPropertyName = "SitoWeb2"
                .HeaderText = "Sito Web 2"
                .Name = "SitoWeb2"
                .MinimumWidth = 130
            End With

            Colonna_Campo1 = New DataGridViewTextBoxColumn()
            With Colonna_Campo1
                .DataPropertyName = "Campo1"
                ' The header is the list form's label text minus its last three characters, e.g.
                ' "Colore : " (9 characters) becomes "Colore". With a label shorter than three
                ' characters the length is negative and Mid throws. The Catch then shows the
                ' message, and no column is added.
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo1.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo1.Text) - 3)
                .Name = "Campo1"
                .MinimumWidth = 100
            End With

            Colonna_Campo2 = New DataGridViewTextBoxColumn()
            With Colonna_Campo2
                .DataPropertyName = "Campo2"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo2.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo2.Text) - 3)
                .Name = "Campo2"
                .MinimumWidth = 100
            End With

            Colonna_Campo3 = New DataGridViewTextBoxColumn()
            With Colonna_Campo3
                .DataPropertyName = "Campo3"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo3.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo3.Text) - 3)
                .Name = "Campo3"
                .MinimumWidth = 100
            End With

            Colonna_Campo4 = New DataGridViewTextBoxColumn()
            With Colonna_Campo4
                .DataPropertyName = "Campo4"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo4.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo4.Text) - 3)
                .Name = "Campo4"
                .MinimumWidth = 100
            End With

            Colonna_Campo5 = New DataGridViewTextBoxColumn()
            With Colonna_Campo5
                .DataPropertyName = "Campo5"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo5.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo5.Text) - 3)
                .Name = "Campo5"
                .MinimumWidth = 100
            End With

            Colonna_Campo6 = New DataGridViewTextBoxColumn()
            With Colonna_Campo6
                .DataPropertyName = "Campo6"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo6.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo6.Text) - 3)
                .Name = "Campo6"
                .MinimumWidth = 100
            End With

            Colonna_Campo7 = New DataGridViewTextBoxColumn()
            With Colonna_Campo7
                .DataPropertyName = "Campo7"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo7.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo7.Text) - 3)
                .Name = "Campo7"
                .MinimumWidth = 100
            End With

            Colonna_Campo8 = New DataGridViewTextBoxColumn()
            With Colonna_Campo8
                .DataPropertyName = "Campo8"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo8.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo8.Text) - 3)
                .Name = "Campo8"
                .MinimumWidth = 100
            End With

            Colonna_Campo9 = New DataGridViewTextBoxColumn()
            With Colonna_Campo9
                .DataPropertyName = "Campo9"
                .HeaderText = Mid(F_ElencoAnagrafiche.LabelCampo9.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo9.Text) - 3)
                .Name = "Campo9"
                .MinimumWidth = 100
            End With

            Colonna_CodiceAgente = New DataGridViewTextBoxColumn()
            With Colonna_CodiceAgente
                ' Bound to the "Agente" field of the result, while the filter above tests
                ' CodiceAgente.
                .DataPropertyName = "Agente"
                .HeaderText = "Agente"
                .Name = "Agente"
                .MinimumWidth = 120
            End With

            Colonna_Attiva = New DataGridViewCheckBoxColumn()
            With Colonna_Attiva
                .DataPropertyName = "Attiva"
                ' The header is a single space, so the narrow tick-box column shows no title. The
                ' light yellow background sets it apart from the text columns.
                .HeaderText = " "
                .Name = "Attiva"
                .DefaultCellStyle.BackColor = Color.LightYellow
                .Width = 25
            End With

            ' Insert positions 0 to 33 define display order and the column indexes that the saved
            ' sort below refers to.
            Griglia.Columns.Insert(0, Colonna_Indice)
            Griglia.Columns.Insert(1, Colonna_Codice)
            Griglia.Columns.Insert(2, Colonna_RagioneSociale)
            Griglia.Columns.Insert(3, Colonna_Nome)
            Griglia.Columns.Insert(4, Colonna_Cognome)
            Griglia.Columns.Insert(5, Colonna_Indirizzo)
            Griglia.Columns.Insert(6, Colonna_Cap)
            Griglia.Columns.Insert(7, Colonna_Comune)
            Griglia.Columns.Insert(8, Colonna_Provincia)
            Griglia.Columns.Insert(9, Colonna_Stato)
            Griglia.Columns.Insert(10, Colonna_PartitaIva)
            Griglia.Columns.Insert(11, Colonna_CodiceFiscale)
            Griglia.Columns.Insert(12, Colonna_CodiceIdentificativoFE)
            Griglia.Columns.Insert(13, Colonna_PEC)
            ' Home phone goes before office phone here, and private mobile before office mobile.
            ' This is the reverse of the order in which they were built.
            Griglia.Columns.Insert(14, Colonna_TelefonoCasa)
            Griglia.Columns.Insert(15, Colonna_TelefonoUfficio)
            Griglia.Columns.Insert(16, Colonna_CellularePrivato)
            Griglia.Columns.Insert(17, Colonna_CellulareUfficio)
            Griglia.Columns.Insert(18, Colonna_Fax)
            Griglia.Columns.Insert(19, Colonna_Email1)
            Griglia.Columns.Insert(20, Colonna_Email2)
            Griglia.Columns.Insert(21, Colonna_SitoWeb1)
            Griglia.Columns.Insert(22, Colonna_SitoWeb2)
            Griglia.Columns.Insert(23, Colonna_Campo1)
            Griglia.Columns.Insert(24, Colonna_Campo2)
            Griglia.Columns.Insert(25, Colonna_Campo3)
            Griglia.Columns.Insert(26, Colonna_Campo4)
            Griglia.Columns.Insert(27, Colonna_Campo5)
            Griglia.Columns.Insert(28, Colonna_Campo6)
            Griglia.Columns.Insert(29, Colonna_Campo7)
            Griglia.Columns.Insert(30, Colonna_Campo8)
            Griglia.Columns.Insert(31, Colonna_Campo9)
            Griglia.Columns.Insert(32, Colonna_CodiceAgente)
            Griglia.Columns.Insert(33, Colonna_Attiva)

            ' Binding the DataView rather than the table lets Griglia.Sort reorder rows through
            ' the view.
            Griglia.DataSource = SqlDS.Tables("TabellaAnagrafiche").DefaultView

        Catch ex As Exception
            ' Any error in the query or column setup is only shown as a message. The grid then
            ' stays unbound, and has no columns if the failure came before the inserts.
            MessageBox.Show(ex.Message)
        Finally

        End Try

        ' Reads the stored sort column index from the settings of F_ElencoAnagrafiche's grid, not
        ' this form's, so both grids follow the list form's last order.
        Dim ColonnaOrdinata As Integer = CaricaOrdinamentoGriglia(F_ElencoAnagrafiche.Name, F_ElencoAnagrafiche.Griglia.Name, "Colonna")
        ' The check keeps an index beyond the columns actually present from being used, e.g. after
        ' a failed load ColumnCount is 0 and no sort happens. The stored direction is read with a
        ' second call.
        If ColonnaOrdinata < Griglia.ColumnCount Then Griglia.Sort(Griglia.Columns(ColonnaOrdinata), CaricaOrdinamentoGriglia(F_ElencoAnagrafiche.Name, F_ElencoAnagrafiche.Griglia.Name, "Ordinamento"))

        ' Runs after sorting so that no row appears selected when the grid is shown.
        Griglia.ClearSelection()
    End Sub

End Class
