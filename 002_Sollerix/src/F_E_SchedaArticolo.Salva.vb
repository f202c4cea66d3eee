Imports System.Math
Imports System.IO
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports Newtonsoft

Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a fixed chain of gates before anything is written: licence, required fields, a running
    ''' image upload, confirmation when overwriting, a banned VAT number and, for new ads only, the
    ''' ad limit. It then fixes the publish state, recalculates prices and chooses UPDATE or INSERT
    ''' by looking up Indice. After writing, it reads back the new key, processes images, stores the
    ''' last-used contact defaults and logs. Every early exit leaves RegistrazioneCompletata as it
    ''' was, and VerificaModificato reads that flag to decide whether the caller may go on.
    ''' </summary>
    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click

        'Controllo se è attivo il cadenato software
        If g_Attivato = False And (g_ArchivioinCloud = False Or g_DatabaseInCloudTEST = True) Then
            ' The wait cursor is not set yet, so this only ensures a normal cursor while the
            ' licence dialog is modal.
            Cursor = Cursors.Default
            ' Closing the licence form first avoids calling ShowDialog on a form that is already
            ' visible, which Windows Forms rejects with an exception.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        'Controllo che siano stati compilati tutti i campi
        If ControllaCampi() = False Then Exit Sub

        ' Nothing is written while ControllaSeProcessoAttivo reports UploadImmagini as running;
        ' the user is told to wait and can save again later.
        If ControllaSeProcessoAttivo("UploadImmagini") = True Then
            MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'se l'indice è maggiore di zero è una modifica all' annuncio visualizzato e verrà sovrascritto; chiedo conferma
        If Val(Indice.Text) <> 0 Then
            ' VerificaModificato raises this flag, so a save started from its Yes answer skips
            ' this second confirmation.
            If NoMSGConfermaOperazione = False Then
                If MsgBox("Attenzione salvare le modifiche apportate all'annuncio visualizzato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            End If
        End If

        ' The ban check applies to both new ads and edits, and it uses the VAT number currently
        ' typed in the form.
        If UtenteBannato(PartitaIva.Text) = True Then
            MsgBox("Attenzione utente non abilitato alla pubblicazione di annunci. Impossibile memorizzare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Val(Indice.Text) = 0 Then
            ' The limit is checked only when Indice is 0, that is for a new ad, so an existing ad
            ' can still be edited once the limit is reached.
            If SuperatoLimiteAnnunci() = True Then
                MsgBox("Attenzione è stato superato il limite massimo di annunci pubblicabili. Impossibile memorizzare!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        'Se nuovo inserimento chiedo se pubblicare adesso l'annuncio
        If Stato.Text = "" Then
            ' An empty Stato means the ad has never been saved. The choice stays in the box, so
            ' later saves of the same ad do not ask again.
            If MsgBox("Pubblicare adesso l'annuncio?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Stato.Text = "OFFLINE"
            Else
                Stato.Text = "ONLINE"
            End If
        End If


        'Calcolo i prezzi sia ivati che imponibili
        CalcolaPrezzi()

        ' The wait cursor is restored at the end of the method, on the path that completes the
        ' save.
        Cursor = Cursors.WaitCursor

        ' The same command object carries the existence test, the UPDATE or INSERT and, for new
        ' ads, the identity query.
        Dim Comando As New OleDb.OleDbCommand
        Dim Tabella As OleDb.OleDbDataReader
        Dim Tabella2 As OleDb.OleDbDataReader
        Dim VarIndice As Integer
        ' This flag drives three later steps: reading the new key, updating the server counter and
        ' writing the log entry.
        Dim NuovoInserimento As Boolean

        '----------------------------------------------------------------------------------------
        'Test esistenza articolo
        '----------------------------------------------------------------------------------------
        g_Comando = "Select Indice FROM Inserzioni where Indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBeSollerix
        ' Val turns a blank or non-numeric Indice into 0. For example, "125" gives WHERE Indice =
        ' 125, while a new ad looks up Indice 0 and normally finds no row, which leads to the
        ' INSERT branch.
        Tabella = Comando.ExecuteReader
        '----------------------------------------------------------------------------------------
        If Tabella.HasRows Then
            'Record Esistente: AGGIORNAMENTO

            g_Comando = "UPDATE Inserzioni SET "
            ' On update only DataModifica changes, and DataInserimento keeps its original value.
            ' The date is concatenated as text, so it follows the local short date format.
            g_Comando = g_Comando & "DataModifica = '" & Now.Date & "', "
            g_Comando = g_Comando & "Stato = '" & ConvertiInStringa(Stato.Text) & "', "
            ' GetHashCode on the CheckState enum yields its integer value: 0 for unchecked, 1 for
            ' checked and 2 for indeterminate.
            g_Comando = g_Comando & "Offerta = " & Offerta.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "Condizioni = '" & ConvertiInStringa(Condizioni.Text) & "', "
            g_Comando = g_Comando & "RagioneSociale = '" & ConvertiInStringa(RagioneSociale.Text) & "', "
            g_Comando = g_Comando & "Indirizzo = '" & ConvertiInStringa(Indirizzo.Text) & "', "
            g_Comando = g_Comando & "Cap = '" & ConvertiInStringa(Cap.Text) & "', "
            g_Comando = g_Comando & "Comune = '" & ConvertiInStringa(Comune.Text) & "', "
            g_Comando = g_Comando & "Provincia = '" & ConvertiInStringa(Provincia.Text) & "', "
            ' Regione is not typed by the user; it is derived from the province on every save.
            g_Comando = g_Comando & "Regione = '" & ConvertiInStringa(TrovaRegioneDaProvincia(Provincia.Text)) & "', "
            g_Comando = g_Comando & "PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "', "
            ' Boolean.GetHashCode gives 1 for True and 0 for False, which is how every check box
            ' below is stored.
            g_Comando = g_Comando & "TramiteTelefono = " & TramiteTelefono.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "TramiteEmail = " & TramiteEmail.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Telefono = '" & ConvertiInStringa(Telefono.Text) & "', "
            g_Comando = g_Comando & "Web = '" & ConvertiInStringa(Web.Text) & "', "
            g_Comando = g_Comando & "Email = '" & ConvertiInStringa(Email.Text) & "', "
            g_Comando = g_Comando & "Categoria = '" & ConvertiInStringa(Categoria.Text) & "', "
            g_Comando = g_Comando & "CodiceArticolo = '" & ConvertiInStringa(CodiceArticolo.Text) & "', "
            g_Comando = g_Comando & "DescrizioneArticolo255 = '" & ConvertiInStringa(DescrizioneArticolo255.Text) & "', "
            g_Comando = g_Comando & "SpecificheArticolo = '" & ConvertiInStringa(SpecificheArticolo.Text) & "', "
            ' Only the file name is kept. For example, C:\foto\a.jpg is stored as a.jpg, and the
            ' full paths stay on the form for the image step that follows.
            g_Comando = g_Comando & "NomeFileImmagine = '" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine.Text)) & "', "
            g_Comando = g_Comando & "Imponibile = " & Imponibile.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Ivato = " & Ivato.Checked.GetHashCode & ", "
            ' Str always uses a period as the decimal separator and adds a leading space for
            ' values that are not negative. For example, 12,5 typed on an Italian system becomes "
            ' 12.5", which SQL reads as a number.
            g_Comando = g_Comando & "PrezzoImponibile = " & Str(ConvertiInNumero(PrezzoImponibile.Text)) & ", "
            g_Comando = g_Comando & "PrezzoIvato = " & Str(ConvertiInNumero(PrezzoIvato.Text)) & ", "
            g_Comando = g_Comando & "Prezzo = " & Str(ConvertiInNumero(Prezzo.Text)) & ", "
            g_Comando = g_Comando & "CodiceIva = '" & ConvertiInStringa(CodiceIva.Text) & "', "
            g_Comando = g_Comando & "ValoreIva = " & Str(ConvertiInNumero(ValoreIva.Text)) & ", "
            g_Comando = g_Comando & "TipoAttivita = '" & ConvertiInStringa(TipoAttivita.Text) & "', "
            g_Comando = g_Comando & "TipoVendita = '" & ConvertiInStringa(TipoVendita.Text) & "', "
            g_Comando = g_Comando & "Facebook = '" & ConvertiInStringa(Facebook.Text) & "', "
            g_Comando = g_Comando & "NomeFileImmagine2 = '" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine2.Text)) & "', "
            g_Comando = g_Comando & "NomeFileImmagine3 = '" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine3.Text)) & "', "
            g_Comando = g_Comando & "NomeFileImmagine4 = '" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine4.Text)) & "', "
            ' The last SET item has no trailing comma, because the WHERE clause follows directly.
            g_Comando = g_Comando & "NomeFileImmagine5 = '" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine5.Text)) & "' "
            ' The row changed is the one the existence test found, since both use the same
            ' Val(Indice.Text).
            g_Comando = g_Comando & "WHERE indice = " & Val(Indice.Text) & " "

            'se è un nuovo inserimento
            NuovoInserimento = False

        Else
            'Record Non Esistente: INSERIMENTO

            'ARTICOLO
            '--------------------------
            g_Comando = "INSERT INTO Inserzioni (DataInserimento, DataModifica, Stato, Offerta, Condizioni, RagioneSociale, Indirizzo, Cap, Comune, Provincia, Regione, PartitaIva, TramiteTelefono, TramiteEmail, Telefono, Web, Email, Categoria, CodiceArticolo, DescrizioneArticolo255, SpecificheArticolo, NomeFileImmagine, Imponibile, Ivato, PrezzoImponibile, PrezzoIvato, Prezzo, CodiceIva, ValoreIva, TipoAttivita, TipoVendita, Facebook, NomeFileImmagine2, NomeFileImmagine3, NomeFileImmagine4, NomeFileImmagine5)"
            ' The values below must follow the column list above in order and count (36 each);
            ' inserting or removing a field means editing both in step.
            g_Comando = g_Comando & "VALUES ("
            ' A new ad gets today's date as both its creation and its modification date.
            g_Comando = g_Comando & "'" & Now.Date & "', "
            g_Comando = g_Comando & "'" & Now.Date & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Stato.Text) & "', "
            g_Comando = g_Comando & "" & Offerta.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Condizioni.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Indirizzo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Cap.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Comune.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Provincia.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaRegioneDaProvincia(Provincia.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(PartitaIva.Text) & "', "
            g_Comando = g_Comando & "" & TramiteTelefono.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & TramiteEmail.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Telefono.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Web.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Email.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Categoria.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneArticolo255.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(SpecificheArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine.Text)) & "', "
            g_Comando = g_Comando & "" & Imponibile.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & Ivato.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoImponibile.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoIvato.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(Prezzo.Text)) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceIva.Text) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(ValoreIva.Text)) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoAttivita.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoVendita.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Facebook.Text) & "', "
            g_Comando = g_Comando & "'" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine2.Text)) & "', "
            g_Comando = g_Comando & "'" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine3.Text)) & "', "
            g_Comando = g_Comando & "'" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine4.Text)) & "', "
            g_Comando = g_Comando & "'" & IO.Path.GetFileName(ConvertiInStringa(PercorsoImmagine5.Text)) & "' "

            g_Comando = g_Comando & ")"

            NuovoInserimento = True

        End If

        ' The reader must be closed before the command is reused, because an OleDb connection does
        ' not allow another command to run while a reader is open on it.
        Tabella.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBeSollerix
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'Visualizzo l'annuncio appena salvato se è un nuovo inserimento
        If NuovoInserimento = True Then

            'Leggo il nuovo code dell'annuncio
            g_Comando = "SELECT @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDBeSollerix
            ' @@IDENTITY returns the last autonumber generated on this connection, so this query
            ' has to run on the same connection right after the INSERT.
            Tabella2 = Comando.ExecuteReader

            If Tabella2.HasRows Then
                Tabella2.Read()
                VarIndice = Tabella2("Indice")
                ' Once Indice holds the new key, the next save of this ad takes the UPDATE branch
                ' and asks for overwrite confirmation.
                Indice.Text = Tabella2("Indice")
            End If

            Tabella2.Close()

            ' The server counter goes up only for a new ad published straight away. An ad first
            ' saved OFFLINE does not raise it when a later update sets it ONLINE.
            If Stato.Text = "ONLINE" Then AggiornaNumeroAnnunciServer()

        End If


        'Lancio la funzione che elabora le immagini
        'da caricare sul server
        RidimensionaImmagineECaricaSuWeb()

        ' These values are saved only after a successful save. The two check boxes are stored as 1
        ' or 0 through GetHashCode.
        ScriviVarString("F_E_SchedaArticolo_Condizioni", Condizioni.Text)
        ScriviVarString("F_E_SchedaArticolo_Categoria", Categoria.Text)
        ScriviVarString("F_E_SchedaArticolo_Telefono", Telefono.Text)
        ScriviVarString("F_E_SchedaArticolo_Email", Email.Text)
        ScriviVarString("F_E_SchedaArticolo_Web", Web.Text)
        ScriviVarString("F_E_SchedaArticolo_Facebook", Facebook.Text)
        ScriviVarInteger("F_E_SchedaArticolo_TramiteTelefono", TramiteTelefono.Checked.GetHashCode)
        ScriviVarInteger("F_E_SchedaArticolo_TramiteEmail", TramiteEmail.Checked.GetHashCode)

        'visualizzo e-Sollerix
        F_PrimoAvvio.ESollerix.Visible = True

        ' Only new ads are logged; edits to existing ads leave no log entry.
        If g_DisabilitaLogOperazioni = False Then
            'Registro l'operazione sul file di log
            If NuovoInserimento = True Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Articolo e-Sollerix creato (" & CodiceArticolo.Text & " - " & DescrizioneArticolo255.Text & ")", False)
        End If

        ' This is the only place the flag is set to True in this method, and VerificaModificato
        ' reads it right after calling this handler.
        RegistrazioneCompletata = True

        Modificato = False
        Cursor = Cursors.Default

        ' The confirmation form is shown without blocking, so the method returns at once.
        F_MsgBox.Show()

    End Sub

    ''' <summary>
    ''' Raises by one the published-ad count in the single configuration row whose Indice is 1, and
    ''' stamps today's date. If that row is missing, nothing is written and no row is created.
    ''' </summary>
    Sub AggiornaNumeroAnnunciServer()

        Dim Comando As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand
        Dim Tabella As OleDb.OleDbDataReader

        'Leggo il numero di annunci inseriti
        g_Comando = "Select NumeroAnnunciInseriti FROM ConfigurazionieSollerix where Indice = 1 "
        Comando2.CommandText = g_Comando
        Comando2.Connection = ConnessioneDBeSollerix
        Tabella = Comando2.ExecuteReader
        '----------------------------------------------------------------------------------------
        If Tabella.HasRows Then

            Tabella.Read()

            'Record Esistente: AGGIORNAMENTO

            g_Comando = "UPDATE ConfigurazionieSollerix SET "
            ' The increment is done inside SQL on the stored value, so the value the reader holds
            ' is never needed.
            g_Comando = g_Comando & "NumeroAnnunciInseriti = NumeroAnnunciInseriti + 1, "
            ' DateValue keeps only the date part, so the same day always gives the same stored
            ' value.
            g_Comando = g_Comando & "DataUltimoAnnuncioInserito = '" & DateValue(Now.Date) & "' "
            g_Comando = g_Comando & "WHERE indice = 1 "

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDBeSollerix
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        Tabella.Close()

    End Sub


End Class
