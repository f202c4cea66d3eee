' Creates or updates a customer/supplier record in TabellaAnagrafiche from the fields of the
' document form. It also checks whether a record code is already used by a different record, and
' switches the form's record controls according to whether the document is linked to a saved
' record. CreaAggiornaAnagrafica first looks the record up by index to choose between INSERT and
' UPDATE. It builds SQL text with ? placeholders alongside a list of values in matching order and
' runs it on the shared ConnessioneDB. After an insert it reads the new identity into
' IndiceAnagrafica, which fires IndiceAnagrafica_TextChanged. Each method overwrites the shared
' g_Comando string.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports ActiveReports
Imports Ionic.Zip
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports System.Web.Script
Imports System.Security.Cryptography
Imports xNet
Imports Sollerix.ClassiDocumenti
Imports System.Linq
Imports System.Windows.Forms.Design

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Const NumColRitenuta As Integer = 11

    ''' <summary>
    ''' Inserts only when no row has this index and CosaFare is "Crea", and updates only when the
    ''' row exists and CosaFare is "Aggiorna". The flag CrearaAnagrafica then decides whether the
    ''' new index is read back and which log message is written.
    ''' </summary>
    Public Sub CreaAggiornaAnagrafica(IndiceAnagraficaDaAggiornare As Long, CosaFare As String)
        Dim CrearaAnagrafica As Boolean
        Dim O_ComandoCreaAggiornaAnagrafica As New OleDbCommand
        ' Holds the parameter values in the same order as the ? placeholders appended to
        ' g_Comando. OleDb binds parameters by position, not by name, so every Add must follow its
        ' placeholder exactly.
        Dim ValoriAnagrafica As New System.Collections.Generic.List(Of String)

        '*******************************************************************************
        'Controllo se devo creare l'anagrafica o aggiornare i dati fiscali
        '*******************************************************************************
        g_Comando = "Select Indice FROM TabellaAnagrafiche where indice = " & Val(IndiceAnagraficaDaAggiornare) & " "
        O_ComandoCreaAggiornaAnagrafica.CommandText = g_Comando
        O_ComandoCreaAggiornaAnagrafica.Connection = ConnessioneDB

        ' The reader stays open on the shared connection until it is closed further down, before
        ' the write command runs on the same connection.
        Dim MieRigheCreaAggiornaAnagrafica As OleDbDataReader = O_ComandoCreaAggiornaAnagrafica.ExecuteReader

        If CosaFare = "Crea" Then
            ' Normalises an office code that is not 6 or 7 characters long, or is only blanks,
            ' into zeros: six zeros for a public administration, seven otherwise. For example,
            ' "ABC" with public administration unchecked becomes "0000000". Because the textbox
            ' itself is rewritten, the INSERT branch later finds a valid length and binds the code
            ' as a parameter.
            If (CodiceUfficio.TextLength <> 6 And CodiceUfficio.TextLength <> 7) Or Trim(CodiceUfficio.Text) = "" Then
                If PubblicaAmministrazione.Checked = True Then
                    CodiceUfficio.Text = "000000"
                Else
                    CodiceUfficio.Text = "0000000"
                End If
            End If
        End If

        ' A row found for the index means the record already exists, so only the update path can
        ' apply.
        If MieRigheCreaAggiornaAnagrafica.HasRows Then

            If CosaFare = "Aggiorna" Then
                'aggiorno dati anagrafici
                g_Comando = "UPDATE TabellaAnagrafiche SET "
                g_Comando = g_Comando & "Codice = ?, "
                ValoriAnagrafica.Add(CodiceAnagrafica.Text)
                g_Comando = g_Comando & "RagioneSociale = ?, "
                ValoriAnagrafica.Add(Trim(RagioneSociale.Text))
                g_Comando = g_Comando & "Cognome = ?, "
                ValoriAnagrafica.Add(Trim(Cognome.Text))
                g_Comando = g_Comando & "Nome = ?, "
                ValoriAnagrafica.Add(Trim(Nome.Text))
                g_Comando = g_Comando & "Indirizzo = ?, "
                ValoriAnagrafica.Add(Indirizzo.Text)
                g_Comando = g_Comando & "Cap = ?, "
                ValoriAnagrafica.Add(Cap.Text)
                g_Comando = g_Comando & "Comune = ?, "
                ValoriAnagrafica.Add(Comune.Text)
                g_Comando = g_Comando & "Provincia = ?, "
                ValoriAnagrafica.Add(Provincia.Text)
                g_Comando = g_Comando & "PartitaIva = ?, "
                ValoriAnagrafica.Add(PartitaIva.Text)
                g_Comando = g_Comando & "CodiceFiscale = ?, "
                ValoriAnagrafica.Add(CodiceFiscale.Text)
                g_Comando = g_Comando & "Stato = ?, "
                ValoriAnagrafica.Add(Stato.Text)
                g_Comando = g_Comando & "Altro = ?, "
                ValoriAnagrafica.Add(Altro.Text)
                ' Each checked option appends its own triple of mutually exclusive 0/1 flags; if
                ' none is checked, the three flag columns keep their stored values.
                If AziendaPrivata.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 1, "
                    g_Comando = g_Comando & "UtentePrivato = 0, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 0, "
                End If
                If UtentePrivato.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 0, "
                    g_Comando = g_Comando & "UtentePrivato = 1, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 0, "
                End If
                If PubblicaAmministrazione.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 0, "
                    g_Comando = g_Comando & "UtentePrivato = 0, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 1, "
                End If
                ' Same length rule as on creation, but the zeros are written as a literal. No
                ' value is added to the list here, so the following PEC parameter keeps its
                ' position.
                If (CodiceUfficio.TextLength <> 6 And CodiceUfficio.TextLength <> 7) Or Trim(CodiceUfficio.Text) = "" Then
                    If PubblicaAmministrazione.Checked = True Then
                        g_Comando = g_Comando & "CodiceUfficio = '000000', "
                    Else
                        g_Comando = g_Comando & "CodiceUfficio = '0000000', "
                    End If
                Else
                    g_Comando = g_Comando & "CodiceUfficio = ?, "
                    ValoriAnagrafica.Add(CodiceUfficio.Text)
                End If
                g_Comando = g_Comando & "PEC = ? "
                ValoriAnagrafica.Add(PEC.Text)
                ' Val turns the index into a number, so the WHERE clause gets a numeric literal
                ' rather than user text.
                g_Comando = g_Comando & "WHERE indice = " & Val(IndiceAnagraficaDaAggiornare) & " "
            End If
        Else
            If CosaFare = "Crea" Then
                'creo anagrafica 
                g_Comando = "INSERT INTO TabellaAnagrafiche (Attiva, Cliente, Fornitore, Vettore, Codice, RagioneSociale, Cognome, Nome, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Altro, NumeroIscrizioneAlbo, NumeroRea, Stato, DataNascita, LuogoNascita, StatoNascita, RiferimentoPersona, TelefonoCasa, TelefonoUfficio, CellularePrivato, CellulareUfficio, Fax, Email1, PredefinitoEmail1, Email2, PredefinitoEmail2, SitoWeb1, PredefinitoSitoWeb1, SitoWeb2, PredefinitoSitoWeb2, [Note], Maschio, Femmina, ImmagineAnagrafica, Campo1, Campo2, Campo3, Campo4, Campo5, Campo6, Campo7, Campo8, Campo9, Banca, Agenzia, Iban, Bic, NoteBanca, CodiceBancaAssociata, CodicePagamento, Pagamento, Listino, Sconto1, Sconto2, CodiceIva, CodiceAgente, Agente, OrdinamentoNumerico, ImportoFido, NoteFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore, AziendaPrivata, UtentePrivato, PubblicaAmministrazione, CodiceUfficio, PEC ) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "1, "
                ' Boolean.GetHashCode returns 1 for True and 0 for False, so the customer and
                ' supplier checkboxes become 1/0 flags.
                g_Comando = g_Comando & "" & DocumentoACliente.Checked.GetHashCode & ", "
                g_Comando = g_Comando & "" & DocumentoAFornitore.Checked.GetHashCode & ", "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(CodiceAnagrafica.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Trim(RagioneSociale.Text))
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Trim(Cognome.Text))
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Trim(Nome.Text))
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Indirizzo.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Cap.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Comune.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Provincia.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(PartitaIva.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(CodiceFiscale.Text)
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Altro.Text)
                ' These two empty strings fill NumeroIscrizioneAlbo and NumeroRea; the next
                ' placeholder is Stato and the NULL after it is DataNascita.
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "?, "
                ValoriAnagrafica.Add(Stato.Text)
                g_Comando = g_Comando & "NULL, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                ' The empty Email1 is marked as the default address (1), Email2 is not (0), and
                ' the websites follow the same 1/0 pattern.
                g_Comando = g_Comando & "1, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "1, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                ' Maschio, Femmina and ImmagineAnagrafica are set to 0, and the empty strings that
                ' follow fill Campo1 to Campo9 and then the bank, payment and price-list fields.
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                ' Sconto1 and Sconto2 start at 0, followed by empty strings for the VAT and agent
                ' fields.
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                ' OrdinamentoNumerico gets the numeric value of the code when it is below 99999,
                ' otherwise 0. For example, "00123" gives 123, "123456" gives 0, and "ABC" gives
                ' Val 0, which also stores 0.
                If Val(CodiceAnagrafica.Text) < 99999 Then
                    g_Comando = g_Comando & "" & Val(CodiceAnagrafica.Text) & ", "
                Else
                    g_Comando = g_Comando & "0, "
                End If
                ' ImportoFido is left null, NoteFido empty, and both credit-limit block flags are
                ' off.
                g_Comando = g_Comando & "null, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "0, "
                ' Appends the AziendaPrivata, UtentePrivato, PubblicaAmministrazione values in
                ' that column order, one triple per checked option.
                If AziendaPrivata.Checked = True Then
                    g_Comando = g_Comando & "1, "
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "0, "
                End If
                If UtentePrivato.Checked = True Then
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "1, "
                    g_Comando = g_Comando & "0, "
                End If
                If PubblicaAmministrazione.Checked = True Then
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "1, "
                End If
                If (CodiceUfficio.TextLength <> 6 And CodiceUfficio.TextLength <> 7) Or Trim(CodiceUfficio.Text) = "" Then
                    If PubblicaAmministrazione.Checked = True Then
                        g_Comando = g_Comando & "'000000', "
                    Else
                        g_Comando = g_Comando & "'0000000', "
                    End If
                Else
                    g_Comando = g_Comando & "?, "
                    ValoriAnagrafica.Add(CodiceUfficio.Text)
                End If
                g_Comando = g_Comando & "? "
                ValoriAnagrafica.Add(PEC.Text)
                g_Comando = g_Comando & ") "

                ' Read after the write to fetch the new identity and to choose the creation log
                ' message.
                CrearaAnagrafica = True
            End If
        End If

        ' Must be closed here, because the OleDb connection cannot run another command while this
        ' reader is open.
        MieRigheCreaAggiornaAnagrafica.Close()

        O_ComandoCreaAggiornaAnagrafica.CommandText = g_Comando
        O_ComandoCreaAggiornaAnagrafica.Connection = ConnessioneDB
        ' The "?" name is ignored by OleDb; values are matched to placeholders by their order in
        ' the list.
        For Each ValoreAnagrafica As String In ValoriAnagrafica
            O_ComandoCreaAggiornaAnagrafica.Parameters.AddWithValue("?", ValoreAnagrafica)
        Next
        O_ComandoCreaAggiornaAnagrafica.ExecuteNonQuery()
        ' Clearing the parameters lets the same command object run the parameterless identity
        ' query below.
        O_ComandoCreaAggiornaAnagrafica.Parameters.Clear()
        O_ComandoCreaAggiornaAnagrafica.Dispose()

        '*******************************************************************************
        'aggiorno indice anagrafica
        '*******************************************************************************
        If CrearaAnagrafica = True Then
            ' The new record's Indice is the identity value generated by the INSERT on this connection.
            g_Comando = "Select @@IDENTITY AS Indice"
            O_ComandoCreaAggiornaAnagrafica.CommandText = g_Comando
            O_ComandoCreaAggiornaAnagrafica.Connection = ConnessioneDB

            Dim MyTempAnagrafica As OleDbDataReader = O_ComandoCreaAggiornaAnagrafica.ExecuteReader
            If MyTempAnagrafica.HasRows Then
                'Leggo i dati
                MyTempAnagrafica.Read()
                ' Setting the index text fires IndiceAnagrafica_TextChanged, which shows the
                ' update controls and locks the record code for the newly linked record.
                IndiceAnagrafica.Text = MyTempAnagrafica("Indice")
            End If
            'Chiudo la tabella
            MyTempAnagrafica.Close()
        End If

        ' Logs unless logging is disabled. The document type, number, series and date plus the
        ' record code identify what was changed, and CrearaAnagrafica picks the creation or
        ' modification wording.
        If g_DisabilitaLogOperazioni = False Then
            If CrearaAnagrafica = True Then
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Creazione scheda anagrafica tramite documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & " - Codice anagrafica: " & CodiceAnagrafica.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Modifica anagrafica tramite documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & " - Codice anagrafica: " & CodiceAnagrafica.Text & ")", False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when some record already has CodiceTMP and its index differs from
    ''' IndiceTMP, so a record keeps its own code when saved again. For example, with code "C01"
    ''' stored on index 5, calling with 5 gives False and calling with 0 for a new record gives
    ''' True.
    ''' </summary>
    Public Function EsistenzaCodiceAnagrafica(ByVal IndiceTMP As Long, ByVal CodiceTMP As String) As Boolean
        Dim O_ComandoControlloCodiceAnagrafica As New OleDbCommand
        Dim CodiceGiaPresente As Boolean = False

        '*******************************************************************************
        ' Verifico che il codice anagrafica non appartenga già a un'anagrafica
        '*******************************************************************************
        g_Comando = "Select Indice from TabellaAnagrafiche where codice = ? "
        O_ComandoControlloCodiceAnagrafica.CommandText = g_Comando
        O_ComandoControlloCodiceAnagrafica.Connection = ConnessioneDB
        O_ComandoControlloCodiceAnagrafica.Parameters.AddWithValue("?", CodiceTMP)

        Dim MieRigheControlloCodiceAnagrafica As OleDbDataReader = O_ComandoControlloCodiceAnagrafica.ExecuteReader
        If MieRigheControlloCodiceAnagrafica.HasRows Then
            MieRigheControlloCodiceAnagrafica.Read()
            ' Only the first matching row is compared. A missing code leaves the result False.
            If MieRigheControlloCodiceAnagrafica("Indice") <> IndiceTMP Then
                CodiceGiaPresente = True
            End If
        End If
        MieRigheControlloCodiceAnagrafica.Close()

        Return CodiceGiaPresente
    End Function

    ''' <summary>
    ''' A nonzero index means the document is linked to a saved record. The update controls are
    ''' shown and the code field is locked, so the code used by CreaAggiornaAnagrafica to match the
    ''' record is not edited here. Val returns 0 for empty or non-numeric text, which counts as
    ''' unlinked.
    ''' </summary>
    Private Sub IndiceAnagrafica_TextChanged(sender As Object, e As EventArgs) Handles IndiceAnagrafica.TextChanged

        If Val( IndiceAnagrafica.Text) <> 0 Then
            GroupBoxAggiornaAnagrafica.Visible = True
            CodiceAnagrafica.Enabled = False
        Else
            GroupBoxAggiornaAnagrafica.Visible = False
            CodiceAnagrafica.Enabled = True

            ' With no linked record, the yearly totals accumulated for the previous record are
            ' reset so they are not carried over to a new one.
            TotaleEnasarcoAnnoAnagrafica = 0
            TotaleRitenutaAnnoAnagrafica = 0
        End If

    End Sub

    ''' <summary>
    ''' Passes the record index through globals, then closes the record form before showing it, so
    ''' the form is reopened and can read the new globals rather than keeping the record it showed
    ''' before.
    ''' </summary>
    Private Sub ApriSchedaAnagrafica_Click(sender As Object, e As EventArgs) Handles ApriSchedaAnagrafica.Click
        g_AnagraficaRichiamataDaDocumento = True
        g_IndiceAnagrafica = Val(IndiceAnagrafica.Text)
        F_SchedaAnagrafica.Close()
        F_SchedaAnagrafica.Show()
    End Sub

End Class
