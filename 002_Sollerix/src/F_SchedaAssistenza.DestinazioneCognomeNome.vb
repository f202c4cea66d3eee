' Handles the destination and customer-name parts of F_SchedaAssistenza. Destination rows of
' TabellaDestinazioniAnagrafica for the current IndiceAnagrafica are loaded into two parallel
' combo lists, and a chosen row is copied into the destination fields, which can then feed the
' parcel-label globals read through F_Etichette. Typing in the Cap, Provincia or Comune boxes
' queries the Comuni table on the separate ConnessioneDBCOMUNI, which each lookup opens and closes
' itself. Matches are shown in the ComuniTrovati2 list or in the CapTrovato2, ComuneTrovato2 and
' ProvinciaTrovata2 fields, and Enter or double-click copies them back. The rest manages the
' placeholder labels over Cognome and Nome, and moves controls around the form to suit which
' customer type is checked.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

#Region " Gestione della tabella TabellaDestinazioniAnagrafica "

    ''' <summary>
    ''' Rebuilds RagioneSocialeDestinazione and IndiceDestinazione as parallel lists, so position N
    ''' in one belongs to the same row as position N in the other. The selection handler depends on
    ''' this alignment. If a default row is found, it is loaded through CaricaDatiDestinazione.
    ''' </summary>
    Public Sub CaricaComboRagioneSocialeDestinazione()
        Dim IndiceDestinazionePredefinita As Long
        Dim Comando As New OleDbCommand
        Dim DatoLetto As OleDbDataReader

        ' Zero means no default row was found. Only a positive value triggers loading at the end.
        IndiceDestinazionePredefinita = 0

        Dim ValoreRagioneSocialeDestinazione As String
        ' The typed text is saved and put back around Items.Clear so the current entry survives
        ' the list rebuild. The same is done for IndiceDestinazione below.
        ValoreRagioneSocialeDestinazione = RagioneSocialeDestinazione.Text
        RagioneSocialeDestinazione.Text = ""
        RagioneSocialeDestinazione.Items.Clear()
        RagioneSocialeDestinazione.Text = ValoreRagioneSocialeDestinazione

        Dim ValoreIndiceDestinazione As String
        ValoreIndiceDestinazione = IndiceDestinazione.Text
        IndiceDestinazione.Text = ""
        IndiceDestinazione.Items.Clear()
        IndiceDestinazione.Text = ValoreIndiceDestinazione

        ' Val returns 0 for empty or non-numeric text, so an unsaved record queries
        ' IndiceAnagrafica = 0. ORDER BY Indice keeps the list order stable between loads.
        g_Comando = " select Indice, RagioneSocialeDestinazione, Predefinita from TabellaDestinazioniAnagrafica " &
                    "where IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) &
                    " ORDER by Indice "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DatoLetto = Comando.ExecuteReader()

        If DatoLetto.HasRows = True Then

            While DatoLetto.Read()

                ' Rows with a null name are skipped in both lists together, which keeps the two
                ' lists aligned.
                If IsDBNull(DatoLetto("RagioneSocialeDestinazione")) = False Then
                    RagioneSocialeDestinazione.Items.Add(DatoLetto("RagioneSocialeDestinazione"))
                    IndiceDestinazione.Items.Add(DatoLetto("Indice"))

                    ' Text is not changed inside the loop, so this test gives the same answer for
                    ' every row. When the box is empty, each row with Predefinita = 1 overwrites
                    ' the variable, and the last one in Indice order wins. For example, default
                    ' rows with Indice 4 and 7 give 7.
                    If DatoLetto("Predefinita") = 1 And RagioneSocialeDestinazione.Text = "" Then
                        IndiceDestinazionePredefinita = DatoLetto("Indice")
                    End If

                End If

            End While

        End If

        ' Closed before CaricaDatiDestinazione opens another reader on the same ConnessioneDB.
        DatoLetto.Close()

        If IndiceDestinazionePredefinita > 0 Then
            ' The Long is converted to text, because CaricaDatiDestinazione reads its key from
            ' IndiceDestinazione.Text.
            IndiceDestinazione.Text = IndiceDestinazionePredefinita
            CaricaDatiDestinazione()
        End If

    End Sub

    ''' <summary>
    ''' Maps the chosen name to the index at the same position in IndiceDestinazione. If
    ''' SelectedIndex has no matching item, the assignment is skipped and the previous index stays.
    ''' CaricaDatiDestinazione runs in every case.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.SelectedIndexChanged
        On Error Resume Next

        IndiceDestinazione.Text = IndiceDestinazione.Items.Item(RagioneSocialeDestinazione.SelectedIndex)

        ' Error trapping is switched back on before loading, so errors inside
        ' CaricaDatiDestinazione are not swallowed here.
        On Error GoTo 0

        CaricaDatiDestinazione()
    End Sub

    ''' <summary>
    ''' Loads the single row whose Indice equals Val(IndiceDestinazione.Text) into the destination
    ''' fields. When no row matches, every field except IndiceDestinazione is cleared. The Finally
    ''' block closes the reader even when a field read throws.
    ''' </summary>
    Public Sub CaricaDatiDestinazione()
        Dim Comando As New OleDbCommand
        Dim DatoLetto As OleDbDataReader

        g_Comando = " select * from TabellaDestinazioniAnagrafica where Indice = " & Val(IndiceDestinazione.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DatoLetto = Comando.ExecuteReader()
        Try

        If DatoLetto.HasRows = True Then

            DatoLetto.Read()

            ' CodiceDestinazione gets an explicit null check. The other fields rely on ToString,
            ' which turns DBNull into an empty string.
            If IsDBNull(DatoLetto("CodiceDestinazione")) = False Then
                CodiceDestinazione.Text = DatoLetto("CodiceDestinazione")
            Else
                CodiceDestinazione.Text = ""
            End If

            RagioneSocialeDestinazione.Text = DatoLetto("RagioneSocialeDestinazione").ToString()
            IndirizzoDestinazione.Text = DatoLetto("IndirizzoDestinazione").ToString()
            CapDestinazione.Text = DatoLetto("CapDestinazione").ToString()
            ComuneDestinazione.Text = DatoLetto("ComuneDestinazione").ToString()
            ProvinciaDestinazione.Text = DatoLetto("ProvinciaDestinazione").ToString()
            StatoDestinazione.Text = DatoLetto("StatoDestinazione").ToString()
            TelefonoDestinazione.Text = DatoLetto("TelefonoDestinazione").ToString()
            NoteDestinazione.Text = DatoLetto("NoteDestinazione").ToString()
            ZonaDestinazione.Text = DatoLetto("ZonaDestinazione").ToString()

        Else

            ' No row matches this key. IndiceDestinazione keeps its text, so the key stays visible
            ' while the data fields are empty.
            CodiceDestinazione.Text = ""
            RagioneSocialeDestinazione.Text = ""
            IndirizzoDestinazione.Text = ""
            CapDestinazione.Text = ""
            ComuneDestinazione.Text = ""
            ProvinciaDestinazione.Text = ""
            StatoDestinazione.Text = ""
            TelefonoDestinazione.Text = ""
            NoteDestinazione.Text = ""
            ZonaDestinazione.Text = ""

        End If

        Finally
            DatoLetto.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Clears the key as well, so a later CaricaDatiDestinazione would query Val("") = 0. The combo
    ''' Items lists are left untouched.
    ''' </summary>
    Private Sub ResetCampiDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampiDestinazione.Click
        IndiceDestinazione.Text = ""
        CodiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""
        ZonaDestinazione.Text = ""
        RagioneSocialeDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Copies the destination into the label globals before opening F_Etichette, which receives
    ''' nothing else from this form. Telefono, Stato and Zona are not passed on.
    ''' </summary>
    Private Sub StampaFoglioAdesivoPerPacchi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StampaFoglioAdesivoPerPacchi.Click
        If RagioneSocialeDestinazione.Text = "" Then
            MsgBox("Attenzione la ragione sociale del destinatario dev'essere valorizzata!", MsgBoxStyle.Critical)
        Else
            g_RagioneSocialeEtichettePacchi = RagioneSocialeDestinazione.Text
            g_Riga1EtichettePacchi = IndirizzoDestinazione.Text
            ' The province is added in parentheses only when it is not blank after Trim. For
            ' example, Cap 20100, Comune Milano and Provincia MI give "20100 Milano (MI)". With a
            ' blank province the result is "20100 Milano".
            If Trim(ProvinciaDestinazione.Text) <> "" Then
                g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text & " (" & ProvinciaDestinazione.Text & ")"
            Else
                g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text
            End If
            g_Riga3EtichettePacchi = NoteDestinazione.Text
            F_Etichette.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Runs two queries per call: a count that picks the layout, then the rows themselves. More
    ''' than one match fills the ComuniTrovati2 list, exactly one match fills the single-result
    ''' fields, and none hides everything. Because CapDestinazione_KeyUp calls this, it runs on
    ''' every key release while ComuneDestinazione is empty.
    ''' </summary>
    Public Sub TrovaComuniDaCap2()
        'trova i comuni corrispondenti al cap inserito se non è stata già valorizzata una provincia
        ' pertanto ci troviamo nella maggior parte dei casi dove la provincia è vuota e quindi NON E' stato
        ' già selezionato un comune dalla tendina dei comuni trovati in deroga.
        Dim Comando As New OleDbCommand
        Dim QuantiComuniTrovati As Integer

        Dim DatoLetto2 As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ' ConnectionString can only be set while the connection is closed, so the Close at the end
        ' of every lookup method is what allows the next call.
        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Cap = '" & ConvertiInStringa(CapDestinazione.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        ' ExecuteScalar returns an Object, which is implicitly converted to Integer here.
        QuantiComuniTrovati = Comando.ExecuteScalar()

        g_Comando = "Select * FROM Comuni where Cap = '" & ConvertiInStringa(CapDestinazione.Text) & "' order by comune "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        DatoLetto2 = Comando.ExecuteReader()

        If QuantiComuniTrovati <> 0 Then
            If QuantiComuniTrovati > 1 Then
                ' CapTrovato2 and ProvinciaTrovata2 are overwritten on each row and end with the
                ' last row's values. Every row shares the queried Cap, but the province shown
                ' belongs to the last comune in alphabetical order. The selection handlers copy
                ' these two values whichever comune is picked.
                While DatoLetto2.Read()
                    ComuniTrovati2.Items.Add(DatoLetto2("Comune"))
                    CapTrovato2.Text = DatoLetto2("Cap")
                    ProvinciaTrovata2.Text = DatoLetto2("Provincia")
                    ComuneTrovato2.Visible = False
                    ProvinciaTrovata2.Visible = True
                    CapTrovato2.Visible = True
                    ComuniTrovati2.Visible = True
                    ComuniTrovati2.Focus()
                End While
            Else
                ' The count was 1, so one Read reaches the only row.
                DatoLetto2.Read()
                CapTrovato2.Text = DatoLetto2("Cap")
                ComuneTrovato2.Text = DatoLetto2("Comune")
                ProvinciaTrovata2.Text = DatoLetto2("Provincia")

                ComuneTrovato2.Visible = True
                ProvinciaTrovata2.Visible = True
                CapTrovato2.Visible = True
                ComuniTrovati2.Visible = False
            End If
        Else
            ' No comune has this Cap, so the result controls are hidden and cleared.
            ChiudiCampiRiceraComuni2()
        End If

        DatoLetto2.Close()

        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Same two-query pattern as TrovaComuniDaCap2, keyed on the province. In the list case,
    ''' CapTrovato2 is emptied because one province spans several Caps. That empty Cap is what makes
    ''' the Enter and double-click handlers fetch the Cap afterwards through TrovaCapDaComune2.
    ''' </summary>
    Public Sub TrovaComuniDaProvincia2()
        Dim Comando As New OleDbCommand
        Dim QuantiComuniTrovati As Integer

        Dim DatoLetto2 As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Provincia = '" & ConvertiInStringa(ProvinciaDestinazione.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        QuantiComuniTrovati = Comando.ExecuteScalar()

        g_Comando = "Select * FROM Comuni where Provincia = '" & ConvertiInStringa(ProvinciaDestinazione.Text) & "' order by Comune "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        DatoLetto2 = Comando.ExecuteReader()

        If QuantiComuniTrovati <> 0 Then
            If QuantiComuniTrovati > 1 Then
                CapTrovato2.Text = ""
                While DatoLetto2.Read()
                    ComuniTrovati2.Items.Add(DatoLetto2("Comune"))
                    ProvinciaTrovata2.Text = DatoLetto2("Provincia")
                    ComuneTrovato2.Visible = False
                    ProvinciaTrovata2.Visible = True
                    ComuniTrovati2.Visible = True
                    ComuniTrovati2.Focus()
                End While
            Else
                ' Single match: CapTrovato2 is not written in this branch and keeps whatever text
                ' it already had.
                DatoLetto2.Read()
                ComuneTrovato2.Text = DatoLetto2("Comune")
                ProvinciaTrovata2.Text = DatoLetto2("Provincia")

                ComuneTrovato2.Visible = True
                ProvinciaTrovata2.Visible = True
                CapTrovato2.Visible = True
                ComuniTrovati2.Visible = False
            End If
        Else
            ChiudiCampiRiceraComuni2()
        End If

        DatoLetto2.Close()

        ConnessioneDBCOMUNI.Close()

    End Sub


    ''' <summary>
    ''' Writes the Cap of the first row whose Comune matches exactly straight into CapDestinazione.
    ''' There is no ORDER BY, so with several matching rows the database decides which one comes
    ''' first. With no match, CapDestinazione is left unchanged.
    ''' </summary>
    Public Sub TrovaCapDaComune2()
        Dim Comando As New OleDbCommand
        Dim DatoLetto2 As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select Cap FROM Comuni where Comune = '" & ConvertiInStringa(ComuneDestinazione.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        DatoLetto2 = Comando.ExecuteReader()

        If DatoLetto2.HasRows = True Then
            DatoLetto2.Read()
            CapDestinazione.Text = DatoLetto2("Cap")
        End If

        DatoLetto2.Close()

        ConnessioneDBCOMUNI.Close()

    End Sub


    Private Sub CapDestinazione_KeyUp(ByVal sender As System.Object,
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles CapDestinazione.KeyUp

        ' Searches only while no comune has been entered, so editing the Cap after choosing a
        ' comune opens no results.
        If ComuneDestinazione.Text = "" Then
            TrovaComuniDaCap2()
        End If

    End Sub

    ''' <summary>
    ''' Hides and clears the four result controls. The Items of ComuniTrovati2 stay until the next
    ''' search clears them.
    ''' </summary>
    Public Sub ChiudiCampiRiceraComuni2()

        ComuneTrovato2.Visible = False
        ProvinciaTrovata2.Visible = False
        CapTrovato2.Visible = False
        ComuniTrovati2.Visible = False

        ComuneTrovato2.Text = ""
        ProvinciaTrovata2.Text = ""
        CapTrovato2.Text = ""
        ComuniTrovati2.Text = ""


    End Sub

    ''' <summary>
    ''' Copies the picked comune together with the shared Cap and province into the destination
    ''' fields. ComuneDestinazione is set before TrovaCapDaComune2 runs because that method reads
    ''' it. The Cap is left empty after a province search.
    ''' </summary>
    Private Sub ComuniTrovati2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ComuniTrovati2.DoubleClick

        If ComuniTrovati2.SelectedItems.Count > 0 Then
            CapDestinazione.Text = CapTrovato2.Text
            ComuneDestinazione.Text = ComuniTrovati2.SelectedItem.ToString
            ProvinciaDestinazione.Text = ProvinciaTrovata2.Text
            If CapDestinazione.Text = "" Then
                TrovaCapDaComune2()
            End If
            ChiudiCampiRiceraComuni2()
            StatoDestinazione.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter acts like a double-click, and Escape (27) closes the results and returns to the comune
    ''' box. Enter with nothing selected also just closes the results.
    ''' </summary>
    Private Sub ComuniTrovati2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComuniTrovati2.KeyPress
        Dim tasto As Short = Asc(e.KeyChar)

        If tasto = 13 Then
            If ComuniTrovati2.SelectedItems.Count > 0 Then
                ' Copied values are upper-cased when the address already equals its upper-case
                ' form. "VIA ROMA 1" therefore gives upper case, while "Via Roma 1" keeps the
                ' list's casing. An empty address equals its upper case, so it also gives upper
                ' case.
                If IndirizzoDestinazione.Text = UCase(IndirizzoDestinazione.Text) Then
                    CapDestinazione.Text = UCase(CapTrovato2.Text)
                    ComuneDestinazione.Text = UCase(ComuniTrovati2.SelectedItem.ToString)
                    ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)
                Else
                    CapDestinazione.Text = CapTrovato2.Text
                    ComuneDestinazione.Text = ComuniTrovati2.SelectedItem.ToString
                    ProvinciaDestinazione.Text = ProvinciaTrovata2.Text
                End If
                If CapDestinazione.Text = "" Then
                    TrovaCapDaComune2()
                End If
                ChiudiCampiRiceraComuni2()
                StatoDestinazione.Focus()
            Else
                ChiudiCampiRiceraComuni2()
                ComuneDestinazione.Focus()
            End If
        End If

        If tasto = 27 Then
            ChiudiCampiRiceraComuni2()
            ComuneDestinazione.Focus()
        End If

        ' Marks the Enter key (13) as handled so the control does not process it further.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub


    Private Sub ProvinciaDestinazione_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ProvinciaDestinazione.KeyUp

        ' Province lookup runs only while both the comune and the Cap are empty, so it never
        ' overrides a Cap-based search.
        If ComuneDestinazione.Text = "" And CapDestinazione.Text = "" Then
            TrovaComuniDaProvincia2()
        End If

    End Sub


    ''' <summary>
    ''' Exact-name lookup that always uses the single-result layout. If several rows share the name,
    ''' only the first row read is shown.
    ''' </summary>
    Public Sub TrovaComuneDaComune2()

        Dim Comando As New OleDbCommand
        Dim DatoLetto2 As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select * FROM Comuni where Comune = '" & ConvertiInStringa(ComuneDestinazione.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        DatoLetto2 = Comando.ExecuteReader()

        If DatoLetto2.HasRows = True Then
            DatoLetto2.Read()
            CapTrovato2.Text = DatoLetto2("Cap")
            ComuneTrovato2.Text = DatoLetto2("Comune")
            ProvinciaTrovata2.Text = DatoLetto2("Provincia")

            ComuneTrovato2.Visible = True
            ProvinciaTrovata2.Visible = True
            CapTrovato2.Visible = True
            ComuniTrovati2.Visible = False
        Else
            ChiudiCampiRiceraComuni2()
        End If

        DatoLetto2.Close()

        ConnessioneDBCOMUNI.Close()

    End Sub


    Private Sub ComuneDestinazione_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ComuneDestinazione.KeyUp

        ' Because the match is exact, results appear only once the typed text equals a stored name
        ' in full.
        If ProvinciaDestinazione.Text = "" And CapDestinazione.Text = "" Then
            TrovaComuneDaComune2()
        End If

    End Sub

    ''' <summary>
    ''' F_CercaAnagrafica is disposed before ShowDialog so the search dialog starts fresh. A
    ''' non-empty CodiceAnagraficaRicerca after it closes is taken as the chosen code and loaded by
    ''' "Codice". Any error in this handler is skipped line by line.
    ''' </summary>
    Private Sub CercaAnagrafica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CercaAnagrafica.Click
        On Error Resume Next

        CodiceAnagraficaRicerca = ""
        F_CercaAnagrafica.Dispose()
        F_CercaAnagrafica.ShowDialog()
        If CodiceAnagraficaRicerca <> "" Then
            PulisciCampiAnagrafica()
            CodiceAnagrafica.Text = CodiceAnagraficaRicerca
            CaricaDatiAnagrafica("Codice")
        End If

        On Error GoTo 0

    End Sub


#End Region


    ''' <summary>
    ''' LabelCognome lies over the Cognome box as a placeholder, so clicking it has to hide it and
    ''' pass focus to the box underneath.
    ''' </summary>
    Private Sub LabelCognome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCognome.Click
        LabelCognome.Visible = False
        Cognome.Focus()
    End Sub

#Region " Gestione controlli Cognome "
    Private Sub Cognome_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.GotFocus
        LabelCognome.Visible = False
        If Cognome.Text <> "" Then
            ' Selecting all lets the first keystroke replace an existing surname.
            Cognome.SelectAll()
        End If
    End Sub


    Private Sub Cognome_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Cognome.KeyPress
        Dim tasto As Short = Asc(e.KeyChar)
        If tasto = 13 Then
            ' Enter moves through Cognome, then Nome, then Indirizzo. Setting e.Handled stops the
            ' key from reaching the box.
            Nome.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    ''' <summary>
    ''' The placeholder comes back only when the box was left empty.
    ''' </summary>
    Private Sub Cognome_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.LostFocus
        If Cognome.Text = "" Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every change marks the form as modified. The focus check also makes the placeholder reappear
    ''' when the text is cleared from code while the box does not have focus.
    ''' </summary>
    Private Sub Cognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.TextChanged
        Modificato = True

        If Cognome.Text = "" And Not Cognome.Focused Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If

    End Sub
#End Region

    Private Sub LabelNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNome.Click
        LabelNome.Visible = False
        Nome.Focus()

    End Sub

    Private Sub Nome_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.GotFocus
        LabelNome.Visible = False
        If Nome.Text <> "" Then
            Nome.SelectAll()
        End If
    End Sub

    Private Sub Nome_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Nome.KeyPress
        Dim tasto As Short = Asc(e.KeyChar)
        If tasto = 13 Then
            Indirizzo.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Nome_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.LostFocus
        If Nome.Text = "" Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If

        ' The duplicate check runs only for a record without an index (Val gives 0). It passes
        ' both trimmed parts joined by one space, so "  AAA " and "BBB" become "AAA BBB".
        If Trim(Cognome.Text) <> "" And Trim(Nome.Text) <> "" And Val(IndiceAnagrafica.Text) = 0 Then
            ControllaEsistenzaAnagrafica((Trim(Cognome.Text) & " " & Trim(Nome.Text)), CodiceAnagrafica.Text)
        End If

    End Sub

    Private Sub Nome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.TextChanged
        Modificato = True

        If Nome.Text = "" And Not Nome.Focused Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Lays out the form for whichever customer-type box is checked: the checked box is shown in
    ''' bold, and unused controls are moved to PosizioneNascosta instead of being hidden. The three
    ''' blocks are independent Ifs, so if several boxes were checked, the later block's settings
    ''' would win.
    ''' </summary>
    Public Sub AggiornaSituazioneTipologiaCliente()
        ' Each placeholder label sits 1 px right of and 3 px below its text box. Cognome is at
        ' (3,76) and LabelCognome at (4,79); Nome is at (174,76) and LabelNome at (175,79),
        ' through the variables as they are named.
        Dim PosizioneCognome As New Point(3, 76)
        Dim PosizioneNome As New Point(4, 79)
        Dim PosizioneLabelCognome As New Point(4, 79)
        Dim PosizioneLabelNome As New Point(174, 76)
        Dim PosizioneTBNome As New Point(175, 79)

        If AziendaPrivata.Checked Then
            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Bold)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Regular)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Regular)
            ' RagioneSociale takes the slot Cognome uses for private users, at (3,76).
            LabelRagioneSociale.Location = PosizioneNome
            RagioneSociale.Location = PosizioneCognome

            LabelCognome.Location = PosizioneNascosta
            Cognome.Location = PosizioneNascosta
            LabelNome.Location = PosizioneNascosta
            Nome.Location = PosizioneNascosta

            CodiceFiscale.Location = New Point(142, 144)
            LabelCodiceFiscale.Location = New Point(143, 146)

            ' The label is kept 3 px narrower so it fits inside its box: 151 gives 148.
            CodiceFiscale.Width = 151
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 3

            LabelPartitaIva.Location = New Point(4, 146)
            PartitaIva.Location = New Point(3, 144)

            AggiornaAnagraficaWebService.Location = New Point(116, 143)

            LabelCodiceUfficio.Location = New Point(295, 146)
            CodiceUfficio.Location = New Point(294, 144)
            CodiceFiscale.BackColor = Color.White
            LabelCodiceFiscale.BackColor = Color.White

            ' CodiceUfficio accepts 7 characters for this type and for private users, but 6 for
            ' PubblicaAmministrazione.
            CodiceUfficio.MaxLength = 7
            Nome.TabStop = False
            Cognome.TabStop = False
            RagioneSociale.TabStop = True
            RagioneSociale.Focus()

        End If

        If PubblicaAmministrazione.Checked Then
            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Regular)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Regular)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Bold)
            LabelRagioneSociale.Location = PosizioneNome
            RagioneSociale.Location = PosizioneCognome

            LabelCognome.Location = PosizioneNascosta
            Cognome.Location = PosizioneNascosta
            LabelNome.Location = PosizioneNascosta
            Nome.Location = PosizioneNascosta

            CodiceFiscale.Location = New Point(3, 144)
            LabelCodiceFiscale.Location = New Point(4, 146)
            ' Partita IVA and the web-service button are hidden, so the fiscal code widens to 290
            ' and its label to 287.
            CodiceFiscale.Width = 290
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 3
            LabelPartitaIva.Location = PosizioneNascosta
            PartitaIva.Location = PosizioneNascosta

            AggiornaAnagraficaWebService.Location = PosizioneNascosta

            LabelCodiceUfficio.Location = New Point(295, 146)
            CodiceUfficio.Location = New Point(294, 144)

            CodiceFiscale.BackColor = Color.White
            LabelCodiceFiscale.BackColor = Color.White

            CodiceUfficio.MaxLength = 6

            Nome.TabStop = False
            Cognome.TabStop = False
            RagioneSociale.TabStop = True
            RagioneSociale.Focus()
        End If

        If UtentePrivato.Checked = True Then
            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Regular)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Bold)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Regular)

            LabelRagioneSociale.Location = PosizioneNascosta
            RagioneSociale.Location = PosizioneNascosta

            LabelCognome.Location = PosizioneLabelCognome
            Cognome.Location = PosizioneCognome

            LabelNome.Location = PosizioneTBNome
            Nome.Location = PosizioneLabelNome

            Nome.TabStop = True
            Cognome.TabStop = True
            RagioneSociale.TabStop = False

            CodiceFiscale.Location = New Point(3, 144)
            LabelCodiceFiscale.Location = New Point(4, 146)
            ' The fiscal code takes the full row: a width of 375 with a label of 371. Its colours
            ' copy RagioneSociale's instead of the white used by the other two types.
            CodiceFiscale.Width = 375
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 4
            LabelPartitaIva.Location = PosizioneNascosta
            PartitaIva.Location = PosizioneNascosta

            AggiornaAnagraficaWebService.Location = PosizioneNascosta
            LabelCodiceUfficio.Location = PosizioneNascosta
            CodiceUfficio.Location = PosizioneNascosta

            CodiceUfficio.MaxLength = 7

            CodiceFiscale.BackColor = RagioneSociale.BackColor
            LabelCodiceFiscale.BackColor = RagioneSociale.BackColor

            Cognome.Focus()

        End If

        ' Runs for every type, so the three selector boxes are always skipped by Tab.
        AziendaPrivata.TabStop = False
        PubblicaAmministrazione.TabStop = False
        UtentePrivato.TabStop = False

    End Sub


    ''' <summary>
    ''' Each of the three selector handlers calls the same layout routine.
    ''' </summary>
    Private Sub AziendaPrivata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AziendaPrivata.CheckedChanged
        AggiornaSituazioneTipologiaCliente()
    End Sub


    Private Sub UtentePrivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtentePrivato.CheckedChanged
        AggiornaSituazioneTipologiaCliente()
    End Sub

    Private Sub PubblicaAmministrazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PubblicaAmministrazione.CheckedChanged
        AggiornaSituazioneTipologiaCliente()
    End Sub

#Region " Gestione schermata cliente già presente in anagrafica "
    ''' <summary>
    ''' Loads the record already on file, matched by RagioneSociale, then hides the notice and this
    ''' button.
    ''' </summary>
    Private Sub CaricaAnagraficaGiaPresente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CaricaAnagraficaGiaPresente.Click
        CaricaDatiAnagrafica("RagioneSociale")
        InfoAnagrafica.Visible = False
        CaricaAnagraficaGiaPresente.Visible = False
    End Sub


#End Region


End Class
