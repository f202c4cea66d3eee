' Rebuilds the document list grid of the F_ElencoDocumenti form from whichever search boxes the
' user has filled in. AggiornaGriglia first empties the grid. It then builds one SELECT over
' TabellaDocumenti, adding an AND clause for each non-empty filter and, for most of them, a
' positional OleDb parameter in the same order as its placeholder. The grouped query returns one
' row per document, loaded through an OleDbDataAdapter on the shared ConnessioneDB into a fresh
' DataSet. Thirty hand-built columns are bound to that table by alias, the contact and destination
' ones are hidden, the saved sort is applied and the count label is updated.
Imports System.Data.OleDb
Imports System.Collections.Generic


Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the form's filter controls and a few globals, and leaves the grid bound to the
    ''' DefaultView of a new DataSet. On a database error it shows the message and returns early, so
    ''' the column hiding, sorting and count update further down run only after a successful fill.
    ''' </summary>
    Sub AggiornaGriglia()
        ' The wait cursor stays on for the whole reload and is put back on both exit paths.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The grid is hidden while it is torn down and rebuilt, so the user does not see thirty
        ' column inserts and a rebind happen one by one. It becomes visible again only after
        ' sorting, or in the Catch.
        Griglia.Visible = False
        ' Unbinding first and then dropping every column leaves an empty column collection, which
        ' the Insert calls at positions 0 to 29 below rely on. Without this, a second call would
        ' stack a new set of columns on top of the previous ones.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With automatic generation off, only the hand-built columns appear when the DataView is
        ' bound, so the display is fully controlled by the definitions below.
        Griglia.AutoGenerateColumns = False

        Dim k As Integer
        Dim strQueryElencoDocumenti As String
        ' OleDb binds parameters by position, not by name, so each "?" receives the value added to
        ' this list in the same order its clause text was appended. A new filter must append its
        ' text and add its parameter together, at the same point in the sequence.
        Dim Parametri As New List(Of OleDbParameter)

        ' The heavier query, which also joins the reference table and the line-item table, is
        ' chosen only when a filter reads from those tables: reference dates, reference text,
        ' reference number, article code or article description. Every later clause on
        ' TabellaRiferimentiDocumenti or TabellaRighe is appended only under one of these same
        ' conditions, so those tables are always in the FROM list when referenced. A new filter on
        ' them must also be added to this test.
        If IsDateCris(DalRiferimento.Text) = True Or IsDateCris(AlRiferimento.Text) = True Or Riferimento.Text <> "" Or NumeroRiferimento.Text <> "" Or CodiceArticolo.Text <> "" Or DescrizioneArticolo.Text <> "" Then
            ' The LEFT JOINs repeat a document once per matching line and reference, so a document
            ' with 3 lines and 2 references yields 6 joined rows. The GROUP BY on Indice appended
            ' at the end folds these back into 1 row, and every selected column is wrapped in
            ' First so it can appear in a grouped query. The base condition Indice > 0 lets every
            ' later filter simply start with " and".
            strQueryElencoDocumenti = "Select First(TabellaDocumenti.Indice) as PrimoDiIndice, First(TabellaDocumenti.CodiceDocumento) as PrimoDiCodiceDocumento, First(TabellaDocumenti.TipoDocumento) as PrimoDiTipoDocumento, First(TabellaDocumenti.NumeroDocumento) as PrimoDiNumeroDocumento,  First(TabellaDocumenti.SerieDocumento) as PrimoDiSerieDocumento, First(TabellaDocumenti.DataDocumento) as PrimoDiDataDocumento, First(TabellaDocumenti.CodiceAnagrafica) as PrimoDiCodiceAnagrafica, First(TabellaDocumenti.RagioneSociale) as PrimoDiRagioneSociale,  First(TabellaDocumenti.TotaleImponibile) as PrimoDiTotaleImponibile, First(TabellaDocumenti.TotaleIva) as PrimoDiTotaleIva, First(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumenti) as PrimoDiTotaleDaVisualizzareInCercaDocumenti,  First(TabellaDocumenti.Riferimento) as PrimoDiRiferimento, First(TabellaDocumenti.DataRiferimento) as PrimoDiDataRiferimento, First(TabellaDocumenti.NumeroRiferimento) as PrimoDiNumeroRiferimento, FIRST(TabellaDocumenti.ProgressivoInvioFEInviato) as PrimoDiProgressivoInvioFEInviato,  First(TabellaDocumenti.RagioneSocialeDestinazione) as RagioneSocialeDestinazione, First(TabellaDocumenti.IndirizzoDestinazione) as IndirizzoDestinazione, First(TabellaDocumenti.CapDestinazione) as CapDestinazione, FIRST(TabellaDocumenti.ComuneDestinazione) as ComuneDestinazione,  First(TabellaDocumenti.ProvinciaDestinazione) as ProvinciaDestinazione, First(TabellaDocumenti.TelefonoDestinazione) as TelefonoDestinazione, First(TabellaDocumenti.Pagamento) as Pagamento, FIRST(TabellaDocumenti.Peso) as Peso, FIRST(TabellaDocumenti.Colli) as Colli,  First(TabellaAnagrafiche.TelefonoUfficio) as TelefonoUfficio, First(TabellaAnagrafiche.PredefinitoEmail1) as PredefinitoEmail1, First(TabellaAnagrafiche.Email1) as Email1, FIRST(TabellaAnagrafiche.PredefinitoEmail2) as PredefinitoEmail2, FIRST(TabellaAnagrafiche.Email2) as Email2, FIRST(TabellaAnagrafiche.CellularePrivato) as CellularePrivato  FROM ((TabellaDocumenti  LEFT JOIN TabellaRiferimentiDocumenti ON TabellaRiferimentiDocumenti.IndiceDocumentoAssociato = TabellaDocumenti.Indice)  LEFT JOIN TabellaRighe ON TabellaRighe.IndiceDocumento = TabellaDocumenti.Indice)  LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica  WHERE TabellaDocumenti.Indice > 0 "
        Else
            ' Uses the same column list and aliases as the joined query, so the grid binds the
            ' same way whichever branch is taken. Only the FROM part differs; the anagrafiche join
            ' is kept for the phone and email columns.
            strQueryElencoDocumenti = "Select First(TabellaDocumenti.Indice) as PrimoDiIndice, First(TabellaDocumenti.CodiceDocumento) as PrimoDiCodiceDocumento, First(TabellaDocumenti.TipoDocumento) as PrimoDiTipoDocumento, First(TabellaDocumenti.NumeroDocumento) as PrimoDiNumeroDocumento,  First(TabellaDocumenti.SerieDocumento) as PrimoDiSerieDocumento, First(TabellaDocumenti.DataDocumento) as PrimoDiDataDocumento, First(TabellaDocumenti.CodiceAnagrafica) as PrimoDiCodiceAnagrafica, First(TabellaDocumenti.RagioneSociale) as PrimoDiRagioneSociale,  First(TabellaDocumenti.TotaleImponibile) as PrimoDiTotaleImponibile, First(TabellaDocumenti.TotaleIva) as PrimoDiTotaleIva, First(TabellaDocumenti.TotaleDaVisualizzareInCercaDocumenti) as PrimoDiTotaleDaVisualizzareInCercaDocumenti,  First(TabellaDocumenti.Riferimento) as PrimoDiRiferimento, First(TabellaDocumenti.DataRiferimento) as PrimoDiDataRiferimento, First(TabellaDocumenti.NumeroRiferimento) as PrimoDiNumeroRiferimento, FIRST(TabellaDocumenti.ProgressivoInvioFEInviato) as PrimoDiProgressivoInvioFEInviato,  First(TabellaDocumenti.RagioneSocialeDestinazione) as RagioneSocialeDestinazione, First(TabellaDocumenti.IndirizzoDestinazione) as IndirizzoDestinazione, First(TabellaDocumenti.CapDestinazione) as CapDestinazione, FIRST(TabellaDocumenti.ComuneDestinazione) as ComuneDestinazione,  First(TabellaDocumenti.ProvinciaDestinazione) as ProvinciaDestinazione, First(TabellaDocumenti.TelefonoDestinazione) as TelefonoDestinazione, First(TabellaDocumenti.Pagamento) as Pagamento, FIRST(TabellaDocumenti.Peso) as Peso, FIRST(TabellaDocumenti.Colli) as Colli,  First(TabellaAnagrafiche.TelefonoUfficio) as TelefonoUfficio, First(TabellaAnagrafiche.PredefinitoEmail1) as PredefinitoEmail1, First(TabellaAnagrafiche.Email1) as Email1, FIRST(TabellaAnagrafiche.PredefinitoEmail2) as PredefinitoEmail2, FIRST(TabellaAnagrafiche.Email2) as Email2, FIRST(TabellaAnagrafiche.CellularePrivato) as CellularePrivato  FROM TabellaDocumenti LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica  WHERE TabellaDocumenti.Indice > 0 "
        End If


        ' Document code, customer code and the other code-like boxes match exactly with "=", while
        ' destination, reference and article text use LIKE. A box holding only spaces is not equal
        ' to "" and so still adds its clause.
        If CodiceDocumento.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceDocumento = ? "
            Parametri.Add(New OleDbParameter("?", CodiceDocumento.Text))
        End If

        If CodiceAnagrafica.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceAnagrafica = ? "
            Parametri.Add(New OleDbParameter("?", CodiceAnagrafica.Text))
        End If

        ' IsDateCris is checked separately for each box of the pair, giving four cases. Both dates
        ' give an inclusive range, with Dal's parameter added before Al's to match the >= then <=
        ' order. One date gives an open-ended bound, and neither adds nothing. The raw text is
        ' passed and turned into a date inside the query by datevalue.
        If IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaDocumenti.DataDocumento >= datevalue( ?) " & " and TabellaDocumenti.DataDocumento <= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", Dal.Text))
            Parametri.Add(New OleDbParameter("?", Al.Text))
        ElseIf IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = False Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaDocumenti.DataDocumento >= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", Dal.Text))
        ElseIf IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaDocumenti.DataDocumento <= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", Al.Text))
        End If

        ' Val reads the leading number of the text, so "12", "0012" and "12/A" all filter on 12,
        ' while an empty box or "0" gives 0 and adds no filter. The number is written straight
        ' into the query text and takes no entry in the parameter list, so the positions of the
        ' other parameters are unchanged.
        If Val(NumeroDocumento.Text) <> 0 Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.NumeroDocumento = " & Val(NumeroDocumento.Text) & " "
        End If

        ' Wrapping the text in % turns LIKE into a contains match, so "Rossi" matches both "Rossi"
        ' and "De Rossi". Every LIKE filter below is built the same way.
        If Riferimento.Text <> "" Then
            ' This box is matched against DocumentoRiferimento in the references table, not
            ' against the TabellaDocumenti.Riferimento value that the grid shows.
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaRiferimentiDocumenti.DocumentoRiferimento like ? "
            Parametri.Add(New OleDbParameter("?", "%" & Riferimento.Text & "%"))
        End If

        ' Unlike the reference text, the reference number must match exactly.
        If NumeroRiferimento.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaRiferimentiDocumenti.NumeroDocumentoRiferimento = ? "
            Parametri.Add(New OleDbParameter("?", NumeroRiferimento.Text))
        End If

        ' Applies the same four-case logic as the document dates to the dates in
        ' TabellaRiferimentiDocumenti; these boxes also switch the query to its joined form at the
        ' top. Because the condition sits in WHERE, a document with no reference row has Null in
        ' these columns and is left out whenever a reference filter is set.
        If IsDateCris(DalRiferimento.Text) = True And IsDateCris(AlRiferimento.Text) = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaRiferimentiDocumenti.DataDocumentoRiferimento >= datevalue( ?) " & " and TabellaRiferimentiDocumenti.DataDocumentoRiferimento <= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", DalRiferimento.Text))
            Parametri.Add(New OleDbParameter("?", AlRiferimento.Text))
        ElseIf IsDateCris(DalRiferimento.Text) = True And IsDateCris(AlRiferimento.Text) = False Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaRiferimentiDocumenti.DataDocumentoRiferimento >= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", DalRiferimento.Text))
        ElseIf IsDateCris(DalRiferimento.Text) = False And IsDateCris(AlRiferimento.Text) = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaRiferimentiDocumenti.DataDocumentoRiferimento <= datevalue( ?) "
            Parametri.Add(New OleDbParameter("?", AlRiferimento.Text))
        End If


        ' This fragment and a few others end without a trailing space. The text still stays valid
        ' because every appended fragment, including the final GROUP BY, begins with a space.
        If CodiceAgente.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceAgente = ?"
            Parametri.Add(New OleDbParameter("?", CodiceAgente.Text))
        End If
        ' The destination filters are all contains matches on the document's own destination
        ' fields, so they need no extra join.
        If CodiceDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & CodiceDestinazione.Text & "%"))
        End If

        If RagioneSocialeDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.RagioneSocialeDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & RagioneSocialeDestinazione.Text & "%"))
        End If
        If IndirizzoDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.IndirizzoDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & IndirizzoDestinazione.Text & "%"))
        End If

        If CapDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CapDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & CapDestinazione.Text & "%"))
        End If
        If ComuneDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.ComuneDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & ComuneDestinazione.Text & "%"))
        End If
        If ProvinciaDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.ProvinciaDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & ProvinciaDestinazione.Text & "%"))
        End If
        If StatoDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.StatoDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & StatoDestinazione.Text & "%"))
        End If
        If TelefonoDestinazione.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.TelefonoDestinazione like ? "
            Parametri.Add(New OleDbParameter("?", "%" & TelefonoDestinazione.Text & "%"))
        End If

        ' The article filters test individual lines: a document is kept when at least one of its
        ' lines matches, and grouping then lists it once however many lines matched.
        If CodiceArticolo.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaRighe.Codice like ?"
            Parametri.Add(New OleDbParameter("?", "%" & CodiceArticolo.Text & "%"))
        End If

        If DescrizioneArticolo.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaRighe.Descrizione like ?"
            Parametri.Add(New OleDbParameter("?", "%" & DescrizioneArticolo.Text & "%"))
        End If

        ' Fatturato is compared with the literals 1 and 0. Each checkbox adds its own clause and
        ' takes no parameter.
        If SoloFatturati.Checked = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaDocumenti.Fatturato = 1"
        End If
        If SoloNonFatturati.Checked = True Then
            strQueryElencoDocumenti = strQueryElencoDocumenti & " and TabellaDocumenti.Fatturato = 0"
        End If

        ' The remaining exact-match filters follow the same pattern, each Add placed immediately
        ' after its placeholder is appended.
        If CodiceBanca.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceBanca = ? "
            Parametri.Add(New OleDbParameter("?", CodiceBanca.Text))
        End If

        If ComboRiferimentoDocumento.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.ComboRiferimentoDocumento = ? "
            Parametri.Add(New OleDbParameter("?", ComboRiferimentoDocumento.Text))
        End If

        If Pagamento.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.Pagamento = ? "
            Parametri.Add(New OleDbParameter("?", Pagamento.Text))
        End If

        If Causale.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.Causale = ? "
            Parametri.Add(New OleDbParameter("?", Causale.Text))
        End If
        If Altro.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.Altro = ? "
            Parametri.Add(New OleDbParameter("?", Altro.Text))
        End If

        If CodiceVettore.Text <> "" Then
            strQueryElencoDocumenti = strQueryElencoDocumenti + " and TabellaDocumenti.CodiceVettore = ? "
            Parametri.Add(New OleDbParameter("?", CodiceVettore.Text))
        End If

        ' GROUP BY has to follow every WHERE clause, so it is appended last. Grouping on Indice
        ' alone is what makes the First wrappers in both SELECT lists necessary.
        strQueryElencoDocumenti = strQueryElencoDocumenti + " GROUP BY TabellaDocumenti.Indice "
        ' When g_ArchivioinCloud is set, the complete text, GROUP BY included, is passed through
        ' TraduciQueryPerSQL. The parameter list is not touched, so the rewritten text must keep
        ' the same placeholders in the same order.
        If g_ArchivioinCloud = True Then
            strQueryElencoDocumenti = TraduciQueryPerSQL(strQueryElencoDocumenti)
        End If

        Try


            Dim ds As DataSet = New DataSet
            ' A DbDataAdapter opens the connection for Fill if it is closed and closes it again
            ' afterwards; if it is already open, it is left open.
            Dim da As New OleDbDataAdapter(strQueryElencoDocumenti, ConnessioneDB)
            ' The number of parameters must equal the number of "?" in the final text, or Fill
            ' throws and the Catch reports the error.
            da.SelectCommand.Parameters.AddRange(Parametri.ToArray())

            ' The result table is named "TabellaDocumenti" here and looked up by the same name
            ' when the grid is bound.
            da.Fill(ds, "TabellaDocumenti")

            ' Each column binds through DataPropertyName to an alias from the SELECT, and its Name
            ' repeats the alias so the column can also be reached by that string.
            Dim IndiceGriglia = New DataGridViewTextBoxColumn
            IndiceGriglia.DataPropertyName = "PrimoDiIndice"
            IndiceGriglia.HeaderText = "Indice"
            IndiceGriglia.Name = "PrimoDiIndice"

            k = 1
            'Visualizzazione delle colonne richieste dall'utente
            Dim CodDocumentoGriglia = New DataGridViewTextBoxColumn
            CodDocumentoGriglia.DataPropertyName = "PrimoDiCodiceDocumento"
            CodDocumentoGriglia.HeaderText = " "
            CodDocumentoGriglia.Name = "PrimoDiCodiceDocumento"
            ' Key columns take the back colour of the form's Indice control so they stand apart
            ' from plain columns; the reference columns use WhiteSmoke instead.
            CodDocumentoGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            CodDocumentoGriglia.Width = 55

            'TipoDocumento
            Dim TipoGriglia = New DataGridViewTextBoxColumn
            TipoGriglia.DataPropertyName = "PrimoDiTipoDocumento"
            TipoGriglia.HeaderText = "Documento"
            TipoGriglia.Name = "PrimoDiTipoDocumento"
            TipoGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            TipoGriglia.Width = 115


            Dim NumeroGriglia = New DataGridViewTextBoxColumn
            NumeroGriglia.DataPropertyName = "PrimoDiNumeroDocumento"
            NumeroGriglia.HeaderText = "N°"
            NumeroGriglia.Name = "PrimoDiNumeroDocumento"
            NumeroGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
            NumeroGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            NumeroGriglia.Width = 45

            ' SerieDocumento
            Dim SerieGriglia = New DataGridViewTextBoxColumn
            SerieGriglia.DataPropertyName = "PrimoDiSerieDocumento"
            SerieGriglia.HeaderText = "S."
            SerieGriglia.Name = "PrimoDiSerieDocumento"
            SerieGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            SerieGriglia.Width = 30


            ' Data Documento
            Dim DataGriglia = New DataGridViewTextBoxColumn
            DataGriglia.DataPropertyName = "PrimoDiDataDocumento"
            DataGriglia.HeaderText = "Data"
            DataGriglia.Name = "PrimoDiDataDocumento"
            DataGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            DataGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            DataGriglia.Width = 70


            ' CodiceAnagrafica
            Dim CodiceAnagraficaGriglia = New DataGridViewTextBoxColumn
            CodiceAnagraficaGriglia.DataPropertyName = "PrimoDiCodiceAnagrafica"
            CodiceAnagraficaGriglia.HeaderText = " "
            CodiceAnagraficaGriglia.Name = "PrimoDiCodiceAnagrafica"
            CodiceAnagraficaGriglia.Width = 50


            'Ragione Sociale
            Dim RagioneSocialeGriglia = New DataGridViewTextBoxColumn
            RagioneSocialeGriglia.DataPropertyName = "PrimoDiRagioneSociale"
            RagioneSocialeGriglia.HeaderText = "Ragione Sociale"
            RagioneSocialeGriglia.Name = "PrimoDiRagioneSociale"
            ' As a Fill column, the company name column takes a share of the spare width but never
            ' drops below 125 pixels.
            RagioneSocialeGriglia.MinimumWidth = 125

            RagioneSocialeGriglia.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill

            'TotaleImponibile
            Dim TotaleImponibileGriglia = New DataGridViewTextBoxColumn
            TotaleImponibileGriglia.DataPropertyName = "PrimoDiTotaleImponibile"
            TotaleImponibileGriglia.HeaderText = "Imponibile"
            TotaleImponibileGriglia.Name = "PrimoDiTotaleImponibile"
            TotaleImponibileGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
            ' The three total columns share the g_FormatoValuta format string, right alignment and
            ' bold Arial 9.
            TotaleImponibileGriglia.DefaultCellStyle.Format = g_FormatoValuta
            TotaleImponibileGriglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            TotaleImponibileGriglia.Width = 70

            'TotaleIva
            Dim TotaleIvaGriglia = New DataGridViewTextBoxColumn
            TotaleIvaGriglia.DataPropertyName = "PrimoDiTotaleIva"
            TotaleIvaGriglia.HeaderText = "Iva"
            TotaleIvaGriglia.Name = "PrimoDiTotaleIva"
            TotaleIvaGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
            TotaleIvaGriglia.DefaultCellStyle.Format = g_FormatoValuta
            TotaleIvaGriglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            TotaleIvaGriglia.Width = 65

            'TotaleDaVisualizzareInCerca
            Dim TotaleDaVisualizzareInCercaGriglia = New DataGridViewTextBoxColumn
            TotaleDaVisualizzareInCercaGriglia.DataPropertyName = "PrimoDiTotaleDaVisualizzareInCercaDocumenti"
            TotaleDaVisualizzareInCercaGriglia.HeaderText = "Dovuto"
            TotaleDaVisualizzareInCercaGriglia.Name = "PrimoDiTotaleDaVisualizzareInCercaDocumenti"
            TotaleDaVisualizzareInCercaGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
            TotaleDaVisualizzareInCercaGriglia.DefaultCellStyle.Format = g_FormatoValuta
            TotaleDaVisualizzareInCercaGriglia.DefaultCellStyle.BackColor = Indice.BackColor
            TotaleDaVisualizzareInCercaGriglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            TotaleDaVisualizzareInCercaGriglia.Width = 70

            ' Riferimento
            Dim DocumentoRiferimentoGriglia = New DataGridViewTextBoxColumn
            DocumentoRiferimentoGriglia.DataPropertyName = "PrimoDiRiferimento"
            DocumentoRiferimentoGriglia.HeaderText = "Riferimento"
            DocumentoRiferimentoGriglia.Name = "PrimoDiRiferimento"
            ' The three reference columns are grouped visually by the WhiteSmoke background and a
            ' regular header font.
            DocumentoRiferimentoGriglia.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
            DocumentoRiferimentoGriglia.Width = 160

            DocumentoRiferimentoGriglia.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            DocumentoRiferimentoGriglia.HeaderCell.Style.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)


            ' NumeroRiferimento
            Dim NumeroRiferimentoGriglia = New DataGridViewTextBoxColumn
            NumeroRiferimentoGriglia.DataPropertyName = "PrimoDiNumeroRiferimento"
            NumeroRiferimentoGriglia.HeaderText = "N°"
            NumeroRiferimentoGriglia.Name = "PrimoDiNumeroRiferimento"
            NumeroRiferimentoGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            NumeroRiferimentoGriglia.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
            NumeroRiferimentoGriglia.Width = 80
            NumeroRiferimentoGriglia.HeaderCell.Style.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)

            ' Data Riferimento
            Dim DataRiferimentoGriglia = New DataGridViewTextBoxColumn
            DataRiferimentoGriglia.DataPropertyName = "PrimoDiDataRiferimento"
            DataRiferimentoGriglia.HeaderText = "Data"
            DataRiferimentoGriglia.Name = "PrimoDiDataRiferimento"
            DataRiferimentoGriglia.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            DataRiferimentoGriglia.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
            DataRiferimentoGriglia.Width = 70

            DataRiferimentoGriglia.HeaderCell.Style.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)

            ' The FE column shows PrimoDiProgressivoInvioFEInviato as it comes, right-aligned,
            ' with no format string.
            Dim ProgressivoInvioFEInviato = New DataGridViewTextBoxColumn
            ProgressivoInvioFEInviato.DataPropertyName = "PrimoDiProgressivoInvioFEInviato"
            ProgressivoInvioFEInviato.HeaderText = "FE"
            ProgressivoInvioFEInviato.Name = "PrimoDiProgressivoInvioFEInviato"
            ProgressivoInvioFEInviato.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
            ProgressivoInvioFEInviato.Width = 50

            ' The fifteen columns from here to CellularePrivato are bound and then hidden further
            ' down, so each row carries destination, payment, packaging and contact data without
            ' showing it. Their aliases lack the PrimoDi prefix, matching the query.
            Dim RagioneSocialeDestinazioneGriglia = New DataGridViewTextBoxColumn
            RagioneSocialeDestinazioneGriglia.DataPropertyName = "RagioneSocialeDestinazione"
            RagioneSocialeDestinazioneGriglia.HeaderText = "RagioneSocialeDestinazione"
            RagioneSocialeDestinazioneGriglia.Name = "RagioneSocialeDestinazione"
            RagioneSocialeDestinazioneGriglia.Width = 100


            Dim IndirizzoDestinazioneGriglia = New DataGridViewTextBoxColumn
            IndirizzoDestinazioneGriglia.DataPropertyName = "IndirizzoDestinazione"
            IndirizzoDestinazioneGriglia.HeaderText = "IndirizzoDestinazione"
            IndirizzoDestinazioneGriglia.Name = "IndirizzoDestinazione"
            IndirizzoDestinazioneGriglia.Width = 100

            Dim CapDestinazioneGriglia = New DataGridViewTextBoxColumn
            CapDestinazioneGriglia.DataPropertyName = "CapDestinazione"
            CapDestinazioneGriglia.HeaderText = "CapDestinazione"
            CapDestinazioneGriglia.Name = "CapDestinazione"
            CapDestinazioneGriglia.Width = 100

            Dim ComuneDestinazioneGriglia = New DataGridViewTextBoxColumn
            ComuneDestinazioneGriglia.DataPropertyName = "ComuneDestinazione"
            ComuneDestinazioneGriglia.HeaderText = "ComuneDestinazione"
            ComuneDestinazioneGriglia.Name = "ComuneDestinazione"
            ComuneDestinazioneGriglia.Width = 100

            Dim ProvinciaDestinazioneGriglia = New DataGridViewTextBoxColumn
            ProvinciaDestinazioneGriglia.DataPropertyName = "ProvinciaDestinazione"
            ProvinciaDestinazioneGriglia.HeaderText = "ProvinciaDestinazione"
            ProvinciaDestinazioneGriglia.Name = "ProvinciaDestinazione"
            ProvinciaDestinazioneGriglia.Width = 100

            Dim TelefonoDestinazioneGriglia = New DataGridViewTextBoxColumn
            TelefonoDestinazioneGriglia.DataPropertyName = "TelefonoDestinazione"
            TelefonoDestinazioneGriglia.HeaderText = "TelefonoDestinazione"
            TelefonoDestinazioneGriglia.Name = "TelefonoDestinazione"
            TelefonoDestinazioneGriglia.Width = 100

            Dim PagamentoGriglia = New DataGridViewTextBoxColumn
            PagamentoGriglia.DataPropertyName = "Pagamento"
            PagamentoGriglia.HeaderText = "Pagamento"
            PagamentoGriglia.Name = "Pagamento"
            PagamentoGriglia.Width = 100

            Dim PesoGriglia = New DataGridViewTextBoxColumn
            PesoGriglia.DataPropertyName = "Peso"
            PesoGriglia.HeaderText = "Peso"
            PesoGriglia.Name = "Peso"
            PesoGriglia.Width = 100

            Dim ColliGriglia = New DataGridViewTextBoxColumn
            ColliGriglia.DataPropertyName = "Colli"
            ColliGriglia.HeaderText = "Colli"
            ColliGriglia.Name = "Colli"
            ColliGriglia.Width = 100

            Dim TelefonoUfficioGriglia = New DataGridViewTextBoxColumn
            TelefonoUfficioGriglia.DataPropertyName = "TelefonoUfficio"
            TelefonoUfficioGriglia.HeaderText = "TelefonoUfficio"
            TelefonoUfficioGriglia.Name = "TelefonoUfficio"
            TelefonoUfficioGriglia.Width = 100

            Dim PredefinitoEmail1Griglia = New DataGridViewTextBoxColumn
            PredefinitoEmail1Griglia.DataPropertyName = "PredefinitoEmail1"
            PredefinitoEmail1Griglia.HeaderText = "PredefinitoEmail1"
            PredefinitoEmail1Griglia.Name = "PredefinitoEmail1"
            PredefinitoEmail1Griglia.Width = 100

            Dim Email1Griglia = New DataGridViewTextBoxColumn
            Email1Griglia.DataPropertyName = "Email1"
            Email1Griglia.HeaderText = "Email1"
            Email1Griglia.Name = "Email1"
            Email1Griglia.Width = 100

            Dim PredefinitoEmail2Griglia = New DataGridViewTextBoxColumn
            PredefinitoEmail2Griglia.DataPropertyName = "PredefinitoEmail2"
            PredefinitoEmail2Griglia.HeaderText = "PredefinitoEmail2"
            PredefinitoEmail2Griglia.Name = "PredefinitoEmail2"
            PredefinitoEmail2Griglia.Width = 100

            Dim Email2Griglia = New DataGridViewTextBoxColumn
            Email2Griglia.DataPropertyName = "Email2"
            Email2Griglia.HeaderText = "Email2"
            Email2Griglia.Name = "Email2"
            Email2Griglia.Width = 100

            Dim CellularePrivatoGriglia = New DataGridViewTextBoxColumn
            CellularePrivatoGriglia.DataPropertyName = "CellularePrivato"
            CellularePrivatoGriglia.HeaderText = "CellularePrivato"
            CellularePrivatoGriglia.Name = "CellularePrivato"
            CellularePrivatoGriglia.Width = 100

            ' The positions given here, not the order of declaration, set the display order. The
            ' reference columns sit at 8 to 10, before the totals at 11 to 13, even though the
            ' query lists the totals first. The hiding code below uses these numeric positions, so
            ' inserting a column anywhere shifts the indexes it must use.
            Griglia.Columns.Insert(0, IndiceGriglia)
            Griglia.Columns.Insert(1, CodDocumentoGriglia)
            Griglia.Columns.Insert(2, TipoGriglia)
            Griglia.Columns.Insert(3, NumeroGriglia)
            Griglia.Columns.Insert(4, SerieGriglia)
            Griglia.Columns.Insert(5, DataGriglia)
            Griglia.Columns.Insert(6, CodiceAnagraficaGriglia)
            Griglia.Columns.Insert(7, RagioneSocialeGriglia)
            Griglia.Columns.Insert(8, DocumentoRiferimentoGriglia)
            Griglia.Columns.Insert(9, NumeroRiferimentoGriglia)
            Griglia.Columns.Insert(10, DataRiferimentoGriglia)
            Griglia.Columns.Insert(11, TotaleImponibileGriglia)
            Griglia.Columns.Insert(12, TotaleIvaGriglia)
            Griglia.Columns.Insert(13, TotaleDaVisualizzareInCercaGriglia)
            Griglia.Columns.Insert(14, ProgressivoInvioFEInviato)
            Griglia.Columns.Insert(15, RagioneSocialeDestinazioneGriglia)
            Griglia.Columns.Insert(16, IndirizzoDestinazioneGriglia)
            Griglia.Columns.Insert(17, CapDestinazioneGriglia)
            Griglia.Columns.Insert(18, ComuneDestinazioneGriglia)
            Griglia.Columns.Insert(19, ProvinciaDestinazioneGriglia)
            Griglia.Columns.Insert(20, TelefonoDestinazioneGriglia)
            Griglia.Columns.Insert(21, PagamentoGriglia)
            Griglia.Columns.Insert(22, PesoGriglia)
            Griglia.Columns.Insert(23, ColliGriglia)
            Griglia.Columns.Insert(24, TelefonoUfficioGriglia)
            Griglia.Columns.Insert(25, PredefinitoEmail1Griglia)
            Griglia.Columns.Insert(26, Email1Griglia)
            Griglia.Columns.Insert(27, PredefinitoEmail2Griglia)
            Griglia.Columns.Insert(28, Email2Griglia)
            Griglia.Columns.Insert(29, CellularePrivatoGriglia)

            ' Binding to the DefaultView rather than to the table itself lets the Sort call below
            ' work through the view.
            Griglia.DataSource = ds.Tables("TabellaDocumenti").DefaultView
        Catch ex As Exception
            ' The error is shown and the method ends here, with the grid shown and the cursor restored.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        Finally
        End Try

        ' Column 0 holds the document Indice on every row but stays hidden; columns 15 to 29 are
        ' the destination and contact columns inserted last.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(15).Visible = False
        Griglia.Columns(16).Visible = False
        Griglia.Columns(17).Visible = False
        Griglia.Columns(18).Visible = False
        Griglia.Columns(19).Visible = False
        Griglia.Columns(20).Visible = False
        Griglia.Columns(21).Visible = False
        Griglia.Columns(22).Visible = False
        Griglia.Columns(23).Visible = False
        Griglia.Columns(24).Visible = False
        Griglia.Columns(25).Visible = False
        Griglia.Columns(26).Visible = False
        Griglia.Columns(27).Visible = False
        Griglia.Columns(28).Visible = False
        Griglia.Columns(29).Visible = False
        ' The two Fill columns share the width the hidden columns leave (Mono computes them again only on layout).
        Griglia.PerformLayout()

        ' The column and the direction come from two reads of CaricaOrdinamentoGriglia, keyed by
        ' form name and grid name. The sort runs only after binding, because a bound grid sorts
        ' through its data source.
        Griglia.Sort(Griglia.Columns(CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")), CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento"))

        Griglia.Visible = True
        ' RowCount is read after binding and sorting, so it reports the size of the filtered
        ' result.
        LabelNumeroDocumenti.Text = "N° documenti visualizzati: " & Griglia.RowCount

        ' Clearing the selection leaves no row highlighted after the reload.
        Griglia.ClearSelection()
        ' The cursor is restored here, at the very end of the method, or in the Catch above.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
