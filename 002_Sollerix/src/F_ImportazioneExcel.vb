Imports System.IO

''' <summary>
''' Imports customers/suppliers (g_TipoImportazioneExcel = "Anagrafiche") or items ("Articoli")
''' from the first sheet of a spreadsheet (xls or xlsx through the ExcelDataReader package, or a
''' csv file). The first row holds the column names; each field of the program is paired with a
''' column, and the rows are written with parameterised SQL. Codes already in the archive are
''' updated or left alone.
''' </summary>
Public Class F_ImportazioneExcel

    ''' <summary>A field of the program's table that a spreadsheet column can fill.</summary>
    Class CampoImportazione
        ''' <summary>
        ''' The database column the field writes; Esegui also names its parameter after it.
        ''' </summary>
        Public Colonna As String
        ''' <summary>
        ''' The label shown beside the choice; AbbinaColonne also matches it against the headers.
        ''' </summary>
        Public Etichetta As String
        ''' <summary>
        ''' When set, the cell text is converted by Numero before writing, so a blank cell becomes
        ''' 0.
        ''' </summary>
        Public Numerico As Boolean
        ''' <summary>
        ''' Item 0 is blank (field not imported), and item n is header n − 1. Testo and Scelto rely
        ''' on this offset.
        ''' </summary>
        Public Scelta As ComboBox
    End Class

    ''' <summary>
    ''' Campi is rebuilt by PreparaCampi. Intestazioni and Righe are filled by CaricaFile.
    ''' TipoCaricato records which import Campi was built for.
    ''' </summary>
    Dim Campi As New List(Of CampoImportazione)
    Dim Intestazioni As New List(Of String)
    ''' <summary>
    ''' Holds the data rows without the header row, as raw cell values of varying length.
    ''' </summary>
    Dim Righe As New List(Of Object())
    Dim TipoCaricato As String = ""

    Private Sub F_ImportazioneExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
    End Sub

    ' The default instance is reused: the type chosen in the menu is read on every showing.
    Private Sub F_ImportazioneExcel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged fires on every showing, so a change of g_TipoImportazioneExcel between
        ' showings rebuilds the fields.
        If Me.Visible = True Then PreparaCampi()
    End Sub

    ''' <summary>Lays out one choice of column for each field of the chosen import.</summary>
    Sub PreparaCampi()
        ' With the same type and fields already built, nothing is rebuilt, so the user's column
        ' choices survive re-showing and each CaricaFile call.
        If TipoCaricato = g_TipoImportazioneExcel And Campi.Count > 0 Then Exit Sub
        TipoCaricato = g_TipoImportazioneExcel
        Me.Text = "Sollerix    -    Importazione " & If(TipoCaricato = "Articoli", "articoli", "anagrafiche") & " da Excel"
        ' The customer and supplier choices appear only for contacts.
        ImportaComeClienti.Visible = (TipoCaricato <> "Articoli")
        ImportaComeFornitori.Visible = (TipoCaricato <> "Articoli")

        ' Campi has to be cleared before the fields are added, because AggiungiCampo places each
        ' row by Campi.Count.
        Campi.Clear()
        PannelloCorrispondenze.Controls.Clear()
        If TipoCaricato = "Articoli" Then
            AggiungiCampo("Codice", "Codice")
            AggiungiCampo("Descrizione", "Descrizione")
            AggiungiCampo("UM", "Unità di misura")
            AggiungiCampo("CodiceIva", "Codice Iva")
            AggiungiCampo("PrezzoAcquisto", "Prezzo acquisto", True)
            AggiungiCampo("PrezzoVendita1", "Prezzo vendita 1", True)
            AggiungiCampo("PrezzoVendita2", "Prezzo vendita 2", True)
            AggiungiCampo("PrezzoVendita3", "Prezzo vendita 3", True)
            AggiungiCampo("PrezzoVendita4", "Prezzo vendita 4", True)
            AggiungiCampo("PrezzoVendita5", "Prezzo vendita 5", True)
            AggiungiCampo("ScortaMinima", "Scorta minima", True)
            AggiungiCampo("Campo1", "Campo 1")
            AggiungiCampo("Campo2", "Campo 2")
            AggiungiCampo("Campo3", "Campo 3")
            AggiungiCampo("Campo4", "Campo 4")
            AggiungiCampo("Note", "Note")
        Else
            AggiungiCampo("Codice", "Codice")
            AggiungiCampo("RagioneSociale", "Ragione sociale")
            AggiungiCampo("Cognome", "Cognome")
            AggiungiCampo("Nome", "Nome")
            AggiungiCampo("Indirizzo", "Indirizzo")
            AggiungiCampo("Cap", "Cap")
            AggiungiCampo("Comune", "Comune")
            AggiungiCampo("Provincia", "Provincia")
            AggiungiCampo("Stato", "Nazione")
            AggiungiCampo("PartitaIva", "Partita Iva")
            AggiungiCampo("CodiceFiscale", "Codice fiscale")
            AggiungiCampo("RiferimentoPersona", "Riferimento")
            AggiungiCampo("TelefonoUfficio", "Telefono")
            AggiungiCampo("CellulareUfficio", "Cellulare")
            AggiungiCampo("Fax", "Fax")
            AggiungiCampo("Email1", "Email")
            AggiungiCampo("PEC", "PEC")
            AggiungiCampo("CodiceUfficio", "Codice destinatario")
            AggiungiCampo("Banca", "Banca")
            AggiungiCampo("Iban", "Iban")
            AggiungiCampo("CodicePagamento", "Codice pagamento")
            AggiungiCampo("Note", "Note")
        End If
        ' Fills the new choices with the headers already loaded, which may come from a file read
        ' under the other type.
        AbbinaColonne()
    End Sub

    Sub AggiungiCampo(ByVal Colonna As String, ByVal Etichetta As String, Optional ByVal Numerico As Boolean = False)
        Dim Nuovo As New CampoImportazione
        Dim Descrizione As New Label
        ' Rows sit 28 pixels apart from y = 6; for example, the third field (Count = 2) is placed
        ' at y = 62.
        Dim Riga As Integer = 6 + Campi.Count * 28

        Nuovo.Colonna = Colonna
        Nuovo.Etichetta = Etichetta
        Nuovo.Numerico = Numerico
        Nuovo.Scelta = New ComboBox
        Nuovo.Scelta.DropDownStyle = ComboBoxStyle.DropDownList
        Nuovo.Scelta.Name = "Colonna" & Colonna
        Nuovo.Scelta.Location = New Point(130, Riga)
        Nuovo.Scelta.Width = 180
        Descrizione.Text = Etichetta
        Descrizione.Location = New Point(6, Riga + 3)
        Descrizione.Size = New Size(122, 18)
        PannelloCorrispondenze.Controls.Add(Descrizione)
        PannelloCorrispondenze.Controls.Add(Nuovo.Scelta)
        Campi.Add(Nuovo)
    End Sub

    Shared Function Normalizza(ByVal Testo As String) As String
        Dim Risultato As String = ""
        ' Lowercases the text and keeps only letters and digits: "Partita IVA" gives "partitaiva",
        ' and "Unità di misura" gives "unitàdimisura", since accented letters count as letters.
        For Each Carattere As Char In LCase(Testo)
            If Char.IsLetterOrDigit(Carattere) Then Risultato = Risultato & Carattere
        Next
        Return Risultato
    End Function

    ''' <summary>
    ''' Fills each field's choice with the sheet's columns, preselecting the column whose name is
    ''' the field's (or its label's).
    ''' </summary>
    Sub AbbinaColonne()
        For Each Elemento As CampoImportazione In Campi
            Elemento.Scelta.Items.Clear()
            ' The blank first entry means "not imported". It is selected by default and kept when
            ' no header matches.
            Elemento.Scelta.Items.Add("")
            For Each Intestazione As String In Intestazioni
                Elemento.Scelta.Items.Add(Intestazione)
            Next
            Elemento.Scelta.SelectedIndex = 0
            For Conta As Integer = 0 To Intestazioni.Count - 1
                ' The first header whose normalised text equals the field's column or label is
                ' selected. For example, the header "Ragione Sociale" matches the field
                ' RagioneSociale.
                If Normalizza(Intestazioni(Conta)) = Normalizza(Elemento.Colonna) Or Normalizza(Intestazioni(Conta)) = Normalizza(Elemento.Etichetta) Then
                    Elemento.Scelta.SelectedIndex = Conta + 1
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the file named in FileDaImportare: its first row gives the column names, the others
    ''' the data, shown in Griglia.
    ''' </summary>
    Public Function CaricaFile() As Boolean
        ' Here FileDaImportare is the path text box on this form.
        Dim Percorso As String = Trim(FileDaImportare.Text)
        Dim Tutte As List(Of Object())

        ' Builds the fields for the current type first, so AbbinaColonne at the end fills the
        ' right choices.
        PreparaCampi()
        ' A missing path returns False and keeps the data loaded earlier.
        If Percorso = "" OrElse Not File.Exists(Percorso) Then
            MsgBox("Attenzione, selezionare il file da importare!", MsgBoxStyle.Critical)
            Return False
        End If
        Try
            ' .csv and .txt are parsed as text; any other extension goes to ExcelDataReader.
            Select Case LCase(Path.GetExtension(Percorso))
                Case ".csv", ".txt"
                    Tutte = LeggiCsv(Percorso)
                Case Else
                    Tutte = LeggiFoglioExcel(Percorso)
            End Select
        Catch ex As Exception
            ' On a read error, the earlier headers and rows are left untouched.
            MsgBox("Impossibile leggere il file: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

        Intestazioni.Clear()
        Righe.Clear()
        If Tutte.Count > 0 Then
            For Conta As Integer = 0 To Tutte(0).Length - 1
                ' Null or DBNull header cells count as blank. A blank header is named by its
                ' 1-based position, so a blank third column becomes "Colonna 3".
                Dim Nome As String = Trim(If(Tutte(0)(Conta) Is Nothing OrElse IsDBNull(Tutte(0)(Conta)), "", CStr(Tutte(0)(Conta))))
                If Nome = "" Then Nome = "Colonna " & (Conta + 1)
                Intestazioni.Add(Nome)
            Next
            For Conta As Integer = 1 To Tutte.Count - 1
                ' Data rows are kept as read, even when they are shorter or longer than the header
                ' row.
                Righe.Add(Tutte(Conta))
            Next
        End If

        Dim Anteprima As New DataTable
        For Each Intestazione As String In Intestazioni
            ' Repeated header names get a suffix of the current column count so the DataTable
            ' accepts them: "Note", "Note" becomes "Note", "Note (1)". Intestazioni keeps the
            ' names unchanged.
            Anteprima.Columns.Add(Intestazione & If(Anteprima.Columns.Contains(Intestazione), " (" & Anteprima.Columns.Count & ")", ""))
        Next
        For Each Riga As Object() In Righe
            ' Each preview row is sized to the headers: extra cells are dropped and missing ones
            ' stay Nothing.
            Dim Valori(Intestazioni.Count - 1) As Object
            For Conta As Integer = 0 To Math.Min(Riga.Length, Intestazioni.Count) - 1
                Valori(Conta) = Riga(Conta)
            Next
            Anteprima.Rows.Add(Valori)
        Next
        Griglia.DataSource = Anteprima
        AbbinaColonne()
        ' The count excludes the header row.
        LabelRisultato.Text = "Righe da importare: " & Righe.Count
        Return True
    End Function

    ''' <summary>The first sheet of an xls/xlsx file, read by the ExcelDataReader package.</summary>
    Function LeggiFoglioExcel(ByVal Percorso As String) As List(Of Object())
        Dim Risultato As New List(Of Object())
        ' FileShare.ReadWrite lets the file open even while another program holds it open for
        ' writing.
        Using Flusso As FileStream = File.Open(Percorso, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' The reader is created from the stream for xls or xlsx. Only the first sheet is read,
            ' since NextResult is never called.
            Using Lettore As IDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(Flusso)
                Do While Lettore.Read()
                    Dim Valori(Lettore.FieldCount - 1) As Object
                    For Conta As Integer = 0 To Lettore.FieldCount - 1
                        Valori(Conta) = Lettore.GetValue(Conta)
                    Next
                    Risultato.Add(Valori)
                Loop
            End Using
        End Using
        Return Risultato
    End Function

    ''' <summary>A csv file as Excel saves it: ";" between fields, or "," when the first line has no ";".</summary>
    Function LeggiCsv(ByVal Percorso As String) As List(Of Object())
        Dim Risultato As New List(Of Object())
        Dim PrimaRiga As String = ""
        ' The first line is read separately only to choose the delimiter. Text uses the system's
        ' default code page unless a byte order mark is detected.
        Using Lettura As New StreamReader(Percorso, System.Text.Encoding.Default, True)
            PrimaRiga = Lettura.ReadLine()
        End Using
        Using Analizzatore As New Microsoft.VisualBasic.FileIO.TextFieldParser(Percorso, System.Text.Encoding.Default, True)
            Analizzatore.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            ' A first line "Codice;Descrizione" gives ";", and "Codice,Descrizione" gives ",". An
            ' empty file (Nothing) gives ",".
            Analizzatore.SetDelimiters(If(PrimaRiga IsNot Nothing AndAlso PrimaRiga.Contains(";"), ";", ","))
            ' A quoted field may contain the delimiter.
            Analizzatore.HasFieldsEnclosedInQuotes = True
            Do While Not Analizzatore.EndOfData
                Risultato.Add(Analizzatore.ReadFields())
            Loop
        End Using
        Return Risultato
    End Function

    ''' <summary>The cell of a row that a field takes, as text.</summary>
    Function Testo(ByVal Riga As Object(), ByVal Elemento As CampoImportazione) As String
        ' Combo index 0 (blank) maps to position −1, which returns "".
        Dim Posizione As Integer = Elemento.Scelta.SelectedIndex - 1
        ' A row shorter than the chosen column yields "".
        If Posizione < 0 OrElse Posizione >= Riga.Length Then Return ""
        If Riga(Posizione) Is Nothing OrElse IsDBNull(Riga(Posizione)) Then Return ""
        ' Numeric cells are converted by CStr in the current culture, e.g. 12.5 becomes "12,5"
        ' under Italian settings; Numero reads that back for numeric fields.
        If TypeOf Riga(Posizione) Is Double Then Return CStr(Riga(Posizione))
        Return Trim(CStr(Riga(Posizione)))
    End Function

    ''' <summary>
    ''' A number from a cell: Excel gives it as a number; text is read the Italian way ("12,50"), or
    ''' with a decimal point when it has no comma ("12.50").
    ''' </summary>
    Shared Function Numero(ByVal Valore As String) As Double
        ' Removes the euro sign and all spaces, so "€ 1 234,50" becomes "1234,50".
        Valore = Trim(Replace(Replace(Valore, "€", ""), " ", ""))
        If Valore = "" Then Return 0
        ' Text with a dot and no comma is read with the invariant culture, so "12.50" gives 12.5.
        If Not Valore.Contains(",") AndAlso Valore.Contains(".") Then
            Dim Risultato As Double
            If Double.TryParse(Valore, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, Risultato) Then Return Risultato
        End If
        ' Any other text is read in the current culture, so "12,50" gives 12.5 under Italian
        ' settings; text that is not a number gives 0.
        If IsNumeric(Valore) Then Return CDbl(Valore)
        Return 0
    End Function

    Function Scelto(ByVal Colonna As String) As CampoImportazione
        For Each Elemento As CampoImportazione In Campi
            ' Returns the field only when a column is chosen for it, so callers test for Nothing
            ' to know whether a column was mapped.
            If Elemento.Colonna = Colonna AndAlso Elemento.Scelta.SelectedIndex > 0 Then Return Elemento
        Next
        Return Nothing
    End Function

    Function LeggiValore(ByVal Sql As String, ByVal Parametro As Object) As Object
        Dim Comando As New OleDb.OleDbCommand
        Comando.CommandText = Sql
        ' Adds at most one parameter, for a single ? in Sql. ExecuteScalar gives Nothing when no
        ' row matches.
        If Parametro IsNot Nothing Then Comando.Parameters.AddWithValue("@Parametro", Parametro)
        Comando.Connection = ConnessioneDB
        LeggiValore = Comando.ExecuteScalar()
        Comando.Dispose()
    End Function

    Sub Esegui(ByVal Sql As String, ByVal Colonne As List(Of String), ByVal Valori As List(Of Object), Optional ByVal Chiave As Object = Nothing)
        Dim Comando As New OleDb.OleDbCommand
        Comando.CommandText = Sql
        For Conta As Integer = 0 To Valori.Count - 1
            ' OleDb binds by position, so Valori must follow the order of the placeholders in Sql;
            ' Chiave is added last to match a trailing WHERE ?.
            Comando.Parameters.AddWithValue("@" & Colonne(Conta), Valori(Conta))
        Next
        If Chiave IsNot Nothing Then Comando.Parameters.AddWithValue("@Chiave", Chiave)
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Writes every loaded row; returns how many rows were inserted, updated and skipped.
    ''' </summary>
    Public Function EseguiImportazione() As String
        Dim Inseriti As Integer = 0
        Dim Aggiornati As Integer = 0
        Dim Saltati As Integer = 0
        Dim Tabella As String = If(TipoCaricato = "Articoli", "TabellaArticoli", "TabellaAnagrafiche")
        Dim CampoCodice As CampoImportazione = Scelto("Codice")

        ' Items need a code column. Contacts need a company-name or surname column, since
        ' CompletaAnagrafica builds the name from the surname.
        If TipoCaricato = "Articoli" And CampoCodice Is Nothing Then
            MsgBox("Attenzione, indicare la colonna del codice articolo!", MsgBoxStyle.Critical)
            Return ""
        End If
        If TipoCaricato <> "Articoli" And Scelto("RagioneSociale") Is Nothing And Scelto("Cognome") Is Nothing Then
            MsgBox("Attenzione, indicare la colonna della ragione sociale (o del cognome)!", MsgBoxStyle.Critical)
            Return ""
        End If

        ' The maximum is kept at least 1 so an empty file still gives a valid range.
        ProgressBar1.Maximum = Math.Max(Righe.Count, 1)
        ProgressBar1.Value = 0
        Me.Cursor = Cursors.WaitCursor

        For Each Riga As Object() In Righe
            ProgressBar1.Value = Math.Min(ProgressBar1.Value + 1, ProgressBar1.Maximum)
            ' For contacts with no code column, Codice stays "" and a code is generated at insert.
            Dim Codice As String = If(CampoCodice Is Nothing, "", Testo(Riga, CampoCodice))
            Dim Colonne As New List(Of String)
            Dim Valori As New List(Of Object)
            Dim Vuota As Boolean = True

            For Each Elemento As CampoImportazione In Campi
                ' The code is kept out of Colonne: it is the WHERE key of an UPDATE, and it is
                ' prepended for an INSERT.
                If Elemento.Scelta.SelectedIndex <= 0 Or Elemento.Colonna = "Codice" Then Continue For
                Dim Valore As String = Testo(Riga, Elemento)
                ' A row counts as non-empty when any mapped non-code cell has text. Numeric fields
                ' are still written, with blanks as 0.
                If Valore <> "" Then Vuota = False
                Colonne.Add(Elemento.Colonna)
                If Elemento.Numerico Then Valori.Add(Numero(Valore)) Else Valori.Add(Valore)
            Next
            ' A row with no values and no code is skipped without being counted.
            If Vuota And Codice = "" Then Continue For
            ' Item rows without a code are counted as skipped.
            If TipoCaricato = "Articoli" And Codice = "" Then
                Saltati += 1
                Continue For
            End If

            Dim Esiste As Boolean = False
            ' Existence is checked by code only, so contacts without a code are always inserted.
            If Codice <> "" Then Esiste = CLng(LeggiValore("Select Count(*) From " & Tabella & " Where Codice = ?", Codice)) > 0
            If Esiste And AggiornaEsistenti.Checked = False Then
                Saltati += 1
                Continue For
            End If

            If TipoCaricato = "Articoli" Then
                ' These methods append further columns and values to the same two lists before the
                ' SQL is built.
                CompletaArticolo(Colonne, Valori, Esiste)
            Else
                CompletaAnagrafica(Colonne, Valori, Esiste, Codice)
            End If

            If Esiste Then
                Dim Assegnazioni As String = ""
                For Each Colonna As String In Colonne
                    ' Column names are bracketed. For example, {Descrizione, UM} gives
                    ' "[Descrizione] = ?, [UM] = ?", followed by WHERE Codice = ? bound from
                    ' Chiave.
                    Assegnazioni = Assegnazioni & If(Assegnazioni = "", "", ", ") & "[" & Colonna & "] = ?"
                Next
                ' With nothing to assign, no UPDATE runs, but the row still counts as updated.
                If Assegnazioni <> "" Then Esegui("UPDATE " & Tabella & " SET " & Assegnazioni & " WHERE Codice = ?", Colonne, Valori, Codice)
                Aggiornati += 1
            Else
                ' Only contacts reach this point without a code, since item rows without one were
                ' skipped above.
                If Codice = "" Then Codice = CalcolaCodiceAnagrafica()
                Colonne.Insert(0, "Codice")
                Valori.Insert(0, Codice)
                If TipoCaricato <> "Articoli" Then
                    Colonne.Add("OrdinamentoNumerico")
                    ' Val takes the leading number of the code: "00125" gives 125, and "C12" gives
                    ' 0.
                    Valori.Add(CLng(Val(Codice)))
                End If
                Dim Elenco As String = ""
                Dim Segnaposti As String = ""
                For Each Colonna As String In Colonne
                    Elenco = Elenco & If(Elenco = "", "", ", ") & "[" & Colonna & "]"
                    Segnaposti = Segnaposti & If(Segnaposti = "", "", ", ") & "?"
                Next
                Esegui("INSERT INTO " & Tabella & " (" & Elenco & ") VALUES (" & Segnaposti & ")", Colonne, Valori)
                ' A new item is linked to every warehouse right after its insert.
                If TipoCaricato = "Articoli" Then AssociaMagazzini(Codice)
                Inseriti += 1
            End If

            ' The VAT-inclusive prices follow the net ones just written.
            If TipoCaricato = "Articoli" Then
                ' The item's Indice is looked up by code after both inserts and updates, then
                ' passed to AllineaListini.
                Dim Indice As Object = LeggiValore("Select Indice From TabellaArticoli Where Codice = ?", Codice)
                If Indice IsNot Nothing AndAlso Not IsDBNull(Indice) Then AllineaListini("", CLng(Indice), False, True, True, True, True, True, True)
            End If
        Next

        Me.Cursor = Cursors.Default
        ' The same text is returned so Importa_Click can show it; an empty result means validation
        ' stopped the import.
        Dim Esito As String = "Importazione completata: " & Inseriti & " inseriti, " & Aggiornati & " aggiornati, " & Saltati & " saltati."
        LabelRisultato.Text = Esito
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Importazione " & LCase(TipoCaricato) & " da Excel (" & Path.GetFileName(FileDaImportare.Text) & "): " & Esito, False)
        End If
        Return Esito
    End Function

    ''' <summary>
    ''' The columns a new item needs besides those read: description copies, VAT rate (the default
    ''' one when not given), unit, active and default-price flags.
    ''' </summary>
    Sub CompletaArticolo(ByVal Colonne As List(Of String), ByVal Valori As List(Of Object), ByVal Esiste As Boolean)
        ' Reads the VAT code text, if one was mapped, from the values collected for this row.
        Dim PosizioneIva As Integer = Colonne.IndexOf("CodiceIva")
        Dim CodiceIva As String = If(PosizioneIva >= 0, CStr(Valori(PosizioneIva)), "")
        Dim ValoreIva As Object = Nothing

        If CodiceIva <> "" Then
            ValoreIva = LeggiValore("Select Valore From TabellaIva Where Codice = ?", CodiceIva)
            ' No VAT code with this text exists, so the text is tried as a rate: "22" is replaced
            ' by the code whose Valore is 22. If that also fails, the text stays as read and no
            ' rate column is added.
            If ValoreIva Is Nothing Then
                ' A rate given as a number ("22") is looked up by value.
                Dim Codice As Object = LeggiValore("Select Codice From TabellaIva Where Valore = ?", Numero(CodiceIva))
                If Codice IsNot Nothing Then
                    Valori(PosizioneIva) = CStr(Codice)
                    ValoreIva = Numero(CodiceIva)
                End If
            End If
        ElseIf Not Esiste Then
            ' A new item with no VAT column takes the code marked Predefinita, otherwise the first
            ' code by Codice, otherwise "".
            CodiceIva = CStr(If(LeggiValore("Select Codice From TabellaIva Where Predefinita = 1", Nothing), If(LeggiValore("Select Codice From TabellaIva ORDER BY Codice", Nothing), "")))
            ValoreIva = LeggiValore("Select Valore From TabellaIva Where Codice = ?", CodiceIva)
            Colonne.Add("CodiceIva") : Valori.Add(CodiceIva)
        End If
        If ValoreIva IsNot Nothing AndAlso Not IsDBNull(ValoreIva) Then
            Colonne.Add("ValoreIva") : Valori.Add(CDbl(ValoreIva))
        End If

        Dim PosizioneDescrizione As Integer = Colonne.IndexOf("Descrizione")
        If PosizioneDescrizione >= 0 Then
            ' The description copy is cut to 255 characters.
            Colonne.Add("Descrizione255") : Valori.Add(Strings.Left(CStr(Valori(PosizioneDescrizione)), 255))
        End If
        ' For an existing item, only the VAT rate and the description copy are added; the defaults
        ' below are written only on insert.
        If Esiste Then Exit Sub

        ' Missing columns get defaults: the unit "nr", and empty text for the extra fields and
        ' notes.
        If Not Colonne.Contains("UM") Then Colonne.Add("UM") : Valori.Add("nr")
        For Each Colonna As String In New String() {"Campo1", "Campo2", "Campo3", "Campo4", "Note"}
            If Not Colonne.Contains(Colonna) Then Colonne.Add(Colonna) : Valori.Add("")
        Next
        Colonne.Add("ArticoloAttivo") : Valori.Add(1)
        Colonne.Add("NonMovimentaMagazzino") : Valori.Add(0)
        Colonne.Add("Tipologia") : Valori.Add("Articolo")
        Colonne.Add("InTuttiIMagazzini") : Valori.Add(1)
        Colonne.Add("AggiornaSoloPrezzoFornitore") : Valori.Add(0)
        ' All six price lists are flagged as default on net prices, not VAT-inclusive ones.
        For Each Listino As String In New String() {"Acquisto", "Vendita1", "Vendita2", "Vendita3", "Vendita4", "Vendita5"}
            Colonne.Add("Predefinito" & Listino) : Valori.Add(1)
            Colonne.Add("Predefinito" & Listino & "Ivato") : Valori.Add(0)
        Next
    End Sub

    ''' <summary>A new item is active in every warehouse.</summary>
    Sub AssociaMagazzini(ByVal Codice As String)
        Dim Magazzini As New List(Of String)
        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Comando.CommandText = "Select Codice From TabellaMagazzini"
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        Do While Lettore.Read()
            Magazzini.Add(CStr(Lettore("Codice")))
        Loop
        ' The codes are collected and the reader is closed before the inserts run on the same
        ' connection.
        Lettore.Close()
        For Each Magazzino As String In Magazzini
            Esegui("INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Attivo) VALUES (?, ?, ?)",
                   New List(Of String) From {"CodiceArticoloAssociato", "CodiceMagazzino", "Attivo"}, New List(Of Object) From {Codice, Magazzino, 1})
        Next
    End Sub

    ''' <summary>
    ''' The columns a new customer or supplier needs besides those read, as the card writes them;
    ''' the payment's description follows its code.
    ''' </summary>
    Sub CompletaAnagrafica(ByVal Colonne As List(Of String), ByVal Valori As List(Of Object), ByVal Esiste As Boolean, ByVal Codice As String)
        Dim PosizionePagamento As Integer = Colonne.IndexOf("CodicePagamento")
        If PosizionePagamento >= 0 Then
            ' An unknown payment code stores an empty description.
            Dim Descrizione As Object = LeggiValore("Select Descrizione From TabellaPagamenti Where Codice = ?", Valori(PosizionePagamento))
            Colonne.Add("Pagamento") : Valori.Add(If(Descrizione Is Nothing OrElse IsDBNull(Descrizione), "", CStr(Descrizione)))
        End If
        ' Without a company name, the person's surname and name make it.
        If Not Colonne.Contains("RagioneSociale") Then
            Dim Nominativo As String = ""
            If Colonne.Contains("Cognome") Then Nominativo = CStr(Valori(Colonne.IndexOf("Cognome")))
            If Colonne.Contains("Nome") Then Nominativo = Trim(Nominativo & " " & CStr(Valori(Colonne.IndexOf("Nome"))))
            Colonne.Add("RagioneSociale") : Valori.Add(Nominativo)
        End If
        ' Existing contacts get only the payment description and the built name.
        If Esiste Then Exit Sub

        Colonne.Add("Attiva") : Valori.Add(1)
        ' Unless "import as suppliers" is checked, a new contact is a customer only.
        Colonne.Add("Cliente") : Valori.Add(If(ImportaComeFornitori.Checked, 0, 1))
        Colonne.Add("Fornitore") : Valori.Add(If(ImportaComeFornitori.Checked, 1, 0))
        Colonne.Add("Vettore") : Valori.Add(0)
        For Each Colonna As String In New String() {"PredefinitoEmail1", "PredefinitoSitoWeb1", "Maschio"}
            Colonne.Add(Colonna) : Valori.Add(1)
        Next
        For Each Colonna As String In New String() {"PredefinitoEmail2", "PredefinitoSitoWeb2", "Femmina", "ImmagineAnagrafica", "Sconto1", "Sconto2", "ImportoFido", "BloccaSuperamentoFido", "BloccaSuperamentoFidoSoloSeAmministratore"}
            Colonne.Add(Colonna) : Valori.Add(0)
        Next
        ' Every listed text column not yet present is written as "". The Contains check keeps a
        ' column already added, such as Pagamento, from appearing twice in the INSERT.
        For Each Colonna As String In New String() {"Cognome", "Nome", "Indirizzo", "Cap", "Comune", "Provincia", "Stato", "PartitaIva", "CodiceFiscale", "NumeroIscrizioneAlbo", "NumeroRea", "LuogoNascita", "StatoNascita", "RiferimentoPersona",
                                                  "TelefonoCasa", "TelefonoUfficio", "CellularePrivato", "CellulareUfficio", "Fax", "Email1", "Email2", "SitoWeb1", "SitoWeb2", "Note",
                                                  "Campo1", "Campo2", "Campo3", "Campo4", "Campo5", "Campo6", "Campo7", "Campo8", "Campo9", "Banca", "Agenzia", "Iban", "Bic", "NoteBanca",
                                                  "CodiceBancaAssociata", "CodicePagamento", "Pagamento", "Listino", "CodiceIva", "CodiceAgente", "Agente", "NoteFido", "PEC", "CodiceUfficio"}
            If Not Colonne.Contains(Colonna) Then Colonne.Add(Colonna) : Valori.Add("")
        Next
    End Sub

    Private Sub Sfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sfoglia.Click
        Using Scelta As New OpenFileDialog
            Scelta.Filter = "Fogli di calcolo (*.xlsx;*.xls;*.csv)|*.xlsx;*.xls;*.csv|Tutti i file (*.*)|*.*"
            If Scelta.ShowDialog() = DialogResult.OK Then
                ' Choosing a file loads it at once.
                FileDaImportare.Text = Scelta.FileName
                CaricaFile()
            End If
        End Using
    End Sub

    Private Sub CaricaFoglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaricaFoglio.Click
        ' Reloads the path typed in the box, for example after editing it.
        CaricaFile()
    End Sub

    Private Sub Importa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Importa.Click
        If Righe.Count = 0 Then
            ' When nothing is loaded yet, the path in the box is loaded first.
            If CaricaFile() = False Then Exit Sub
        End If
        If Righe.Count = 0 Then
            MsgBox("Nessuna riga da importare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Importare " & Righe.Count & " righe?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Dim Esito As String = EseguiImportazione()
        ' An empty result means EseguiImportazione has already shown its validation message.
        If Esito <> "" Then MsgBox(Esito, MsgBoxStyle.Information)
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
