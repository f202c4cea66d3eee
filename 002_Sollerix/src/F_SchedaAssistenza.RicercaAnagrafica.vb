' Handles the customer-record part of a service-sheet form: looking up municipalities with their
' postal code and province, loading a stored customer into the form fields, checking tax codes and
' VAT numbers, and spotting duplicate records. The municipality search opens and closes
' ConnessioneDBCOMUNI itself, while the customer queries run on ConnessioneDB without opening or
' closing it, so that connection must already be open. The RagioneSociale and IndiceAnagrafica
' combos are filled side by side, so the same position in each refers to the same record. Picking
' a name copies the index at that position and reloads the whole record by index. Every query is
' first built in the shared g_Comando string.
Imports System.Data.OleDb

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Public Const NumColArticolo As Integer = 13

    ''' <summary>
    ''' Enter (13) confirms the highlighted municipality and Escape (27) abandons the search; both
    ''' close the search fields.
    ''' </summary>
    Private Sub ComuniTrovati_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuniTrovati.KeyPress
        Dim tasto As Int16 = Asc(e.KeyChar)

        If tasto = 13 Then
            If ComuniTrovati.SelectedItems.Count > 0 Then
                ' The copied values follow the casing of the address: "VIA ROMA 1" equals its
                ' UCase, so CAP, municipality and province are uppercased, while "Via Roma 1"
                ' keeps them as found. An empty address also counts as uppercase.
                If Indirizzo.Text = UCase(Indirizzo.Text) Then
                    Cap.Text = UCase(CapTrovato.Text)
                    Comune.Text = UCase(ComuniTrovati.SelectedItem.ToString)
                    Provincia.Text = UCase(ProvinciaTrovata.Text)
                Else
                    Cap.Text = CapTrovato.Text
                    Comune.Text = ComuniTrovati.SelectedItem.ToString
                    Provincia.Text = ProvinciaTrovata.Text
                End If

                ' TrovaCapDaComune is only called when the found entry supplied no postal code,
                ' and it runs before the search fields are hidden.
                If Cap.Text = "" Then TrovaCapDaComune()

                ChiudiCampiRiceraComuni()

                Stato.Focus()
            Else

                ' With nothing selected, Enter acts like Escape and sends focus back to the
                ' municipality box.
                ChiudiCampiRiceraComuni()
                Comune.Focus()

            End If
        End If

        If tasto = 27 Then
            ChiudiCampiRiceraComuni()
            Comune.Focus()
        End If

        Dim k As Integer
        k = Convert.ToInt32(e.KeyChar)
        ' Only Enter is marked handled; Escape and ordinary characters continue through normal key
        ' processing.
        e.Handled = k = 13

    End Sub

    Private Sub Provincia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Provincia.KeyUp
        ' The province search only runs while municipality and CAP are both empty, so typing a
        ' province never replaces a place already chosen.
        If Comune.Text = "" And Cap.Text = "" Then
            TrovaComuniDaProvincia()
        End If
    End Sub

    ''' <summary>
    ''' Matches the municipality name exactly, after passing it through ConvertiInStringa before
    ''' embedding it in quotes.
    ''' </summary>
    Public Sub TrovaComuneDaComune()
        Dim Comando As New OleDbCommand
        Dim InfoCom As OleDbDataReader

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI

        ' The connection is opened here and closed at the end of the method, so it is held only
        ' for the one query.
        ConnessioneDBCOMUNI.Open()
        g_Comando = "Select * FROM Comuni where Comune = '" & ConvertiInStringa(Comune.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        InfoCom = Comando.ExecuteReader

        If InfoCom.HasRows Then

            ' Only the first matching row is read; if several municipalities share the name, the
            ' others are ignored.
            InfoCom.Read()

            CapTrovato.Text = InfoCom("Cap")
            ComuneTrovato.Text = InfoCom("Comune")
            ProvinciaTrovata.Text = InfoCom("Provincia")

            ComuneTrovato.Visible = True
            ProvinciaTrovata.Visible = True
            CapTrovato.Visible = True
            ComuniTrovati.Visible = False

        Else
            ChiudiCampiRiceraComuni()
        End If

        InfoCom.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    Private Sub Comune_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comune.KeyUp

        ' Mirrors Provincia_KeyUp: searching by municipality happens only while province and CAP
        ' are empty.
        If Provincia.Text = "" And Cap.Text = "" Then
            TrovaComuneDaComune()

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when at least one address or tax field is filled and, after trimming,
    ''' either a company name or a surname is present. For example, a form with only Cognome "Rossi"
    ''' fails the first check. Address fields are not trimmed, so a single space counts as filled
    ''' there.
    ''' </summary>
    Public Function ControlloPerVerificareSeCreareAnagrafica() As Boolean

        ControlloPerVerificareSeCreareAnagrafica = True

        If Indirizzo.Text = "" And Cap.Text = "" And Comune.Text = "" And Provincia.Text = "" And Stato.Text = "" And PartitaIva.Text = "" And CodiceFiscale.Text = "" Then
            ControlloPerVerificareSeCreareAnagrafica = False
        End If

        If ControlloPerVerificareSeCreareAnagrafica = True Then
            If Trim(RagioneSociale.Text) = "" And Trim(Cognome.Text) = "" Then
                ControlloPerVerificareSeCreareAnagrafica = False
            End If

        End If

    End Function

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp

    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        ' Any failing step is skipped and the next one still runs, for instance when the selected
        ' position has no counterpart in IndiceAnagrafica.
        On Error Resume Next

        ' While NonAggiornareAnagrafica is True, selection changes load nothing.
        If NonAggiornareAnagrafica = True Then Exit Sub

        ' Relies on the two combos being aligned: position i in RagioneSociale holds the name of
        ' the record whose index sits at position i in IndiceAnagrafica.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(RagioneSociale.SelectedIndex)
        Cursor = Cursors.WaitCursor
        CaricaDatiAnagrafica("Indice")
        Cursor = Cursors.Default

        ' In cloud mode without a local SQL store, the combo is switched to Simple and back, with
        ' pending window messages processed in between, which makes Windows recreate the control.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then

            RagioneSociale.DropDownStyle = ComboBoxStyle.Simple
            Application.DoEvents()
            RagioneSociale.DropDownStyle = ComboBoxStyle.DropDown
        End If

        On Error GoTo 0

    End Sub

    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp

        ' Only a full 16-character code is checked; any other length resets the colour to white,
        ' so a code still being typed is not flagged.
        If Len(CodiceFiscale.Text) = 16 Then
            If ControllaCF(CodiceFiscale.Text) = False Then
                CodiceFiscale.BackColor = Color.Red
            Else
                CodiceFiscale.BackColor = Color.White
            End If
        Else
            CodiceFiscale.BackColor = Color.White
        End If


    End Sub

    ''' <summary>
    ''' This only ever turns the field red; it never resets it to white.
    ''' </summary>
    Public Sub ControlloPIva()
        On Error Resume Next

        If Not ControllaPIVA(PartitaIva.Text) Then
            PartitaIva.BackColor = Color.Red
        End If

        On Error GoTo 0

    End Sub

    Public Sub ControlloCF()
        On Error Resume Next

        ' As in CodiceFiscale_KeyUp, only 16-character codes are validated, and a valid code
        ' leaves the current colour unchanged.
        If Len(CodiceFiscale.Text) = 16 Then
            If Not ControllaCF(CodiceFiscale.Text) Then
                CodiceFiscale.BackColor = Color.Red
            End If
        End If

        On Error GoTo 0

    End Sub

    Private Sub AggiornaAnagraficaNo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AggiornaAnagraficaNo.MouseUp

        ' Both options are stored on either click, so the saved pair always matches the current
        ' state of the two controls.
        ScriviVarInteger("F_SchedaAssistenza_AggiornaAnagraficaNo", ConvertiTrueFalse(AggiornaAnagraficaNo.Checked))
        ScriviVarInteger("F_SchedaAssistenza_AggiornaAnagraficaSi", ConvertiTrueFalse(AggiornaAnagraficaSi.Checked))
        AggiornaAnagraficaNo.TabStop = False

    End Sub

    Private Sub AggiornaAnagraficaSi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AggiornaAnagraficaSi.MouseUp

        ScriviVarInteger("F_SchedaAssistenza_AggiornaAnagraficaSi", ConvertiTrueFalse(AggiornaAnagraficaSi.Checked))
        ScriviVarInteger("F_SchedaAssistenza_AggiornaAnagraficaNo", ConvertiTrueFalse(AggiornaAnagraficaNo.Checked))
        AggiornaAnagraficaSi.TabStop = False

    End Sub

    ''' <summary>
    ''' Lists only active records with Indice above zero, ordered by name.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()
        Dim Comando As New OleDbCommand
        Dim InfoComando As OleDbDataReader
        Dim RagStorico As String
        Cursor = Cursors.WaitCursor

        g_Comando = " select Indice, RagioneSociale from tabellaanagrafiche where Indice > 0 "
        g_Comando = g_Comando & " and Attiva = 1 ORDER by RagioneSociale "

        ' The typed text is saved and put back around Items.Clear, so the current entry survives
        ' the reload.
        RagStorico = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = RagStorico

        RagStorico = IndiceAnagrafica.Text
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        IndiceAnagrafica.Text = RagStorico

        ' In cloud mode the query is passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        InfoComando = Comando.ExecuteReader
        If (InfoComando.HasRows) Then

            While InfoComando.Read()

                ' Index and name are added in the same loop iteration, which keeps the two combos
                ' aligned position by position.
                IndiceAnagrafica.Items.Add(InfoComando("Indice"))
                RagioneSociale.Items.Add(InfoComando("RagioneSociale"))

            End While
        End If

        InfoComando.Close()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' CaricaDa picks the lookup key: "Indice", "Codice", "PartitaIva", "CodiceFiscale" or
    ''' "RagioneSociale". Any other value leaves g_Comando as it was and reruns the previous query.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(CaricaDa As String)
        Dim Comando As New OleDbCommand
        Dim InfoCom As OleDbDataReader
        Dim EmailCorretta As Boolean
        Dim EmailPredefinitaECorretta As Boolean = False

        EmailCorretta = False

        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then g_Comando = " select * from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        If CaricaDa = "PartitaIva" Then
            ' The VAT number matches with or without the country prefix, so 12345678901 finds both
            ' "12345678901" and "IT12345678901".
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = 'IT" & ConvertiInStringa(PartitaIva.Text) & "' "
        End If

        If CaricaDa = "CodiceFiscale" Then g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
        If UtentePrivato.Checked = True Then
            If CaricaDa = "RagioneSociale" Then
                ' For private users the name is rebuilt as trimmed surname, a space, then first
                ' name, so Cognome " Rossi " and Nome "Mario" search for 'Rossi Mario'.
                g_Comando = " select * from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(Trim(Cognome.Text)) & " " & ConvertiInStringa(Trim(Nome.Text)) & "' "
            End If
        Else
            If CaricaDa = "RagioneSociale" Then g_Comando = " select * from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(RagioneSociale.Text) & "' "
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        InfoCom = Comando.ExecuteReader
        ' If no row matches, the fields keep their previous contents, but the type selection and
        ' the clearing of the destination fields below still run.
        If (InfoCom.HasRows) Then
            InfoCom.Read()

            ' A lookup by "Indice" already has its index, and every other key copies the found
            ' Indice back into IndiceAnagrafica.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = InfoCom("Indice")
            If CaricaDa = "PartitaIva" Then IndiceAnagrafica.Text = InfoCom("Indice")
            If CaricaDa = "CodiceFiscale" Then IndiceAnagrafica.Text = InfoCom("Indice")
            If CaricaDa = "RagioneSociale" Then IndiceAnagrafica.Text = InfoCom("Indice")

            CodiceAnagrafica.Text = InfoCom("Codice")
            RagioneSociale.Text = InfoCom("RagioneSociale")
            Cognome.Text = InfoCom("Cognome")
            Nome.Text = InfoCom("Nome")
            Indirizzo.Text = InfoCom("Indirizzo")
            Cap.Text = InfoCom("Cap")
            Comune.Text = InfoCom("Comune")
            Provincia.Text = InfoCom("Provincia")
            PartitaIva.Text = InfoCom("PartitaIva").ToString()
            CodiceFiscale.Text = InfoCom("CodiceFiscale").ToString()

            ' Stato, Altro, CodiceUfficio and PEC may be null in the table and become empty text.
            If IsDBNull(InfoCom("Stato")) = False Then
                Stato.Text = InfoCom("Stato")
            Else
                Stato.Text = ""
            End If

            If IsDBNull(InfoCom("Altro")) = False Then
                Altro.Text = InfoCom("Altro")
            Else
                Altro.Text = ""
            End If

            If IsDBNull(InfoCom("CodiceUfficio")) = False Then
                CodiceUfficio.Text = InfoCom("CodiceUfficio")
            Else
                CodiceUfficio.Text = ""
            End If

            If IsDBNull(InfoCom("PEC")) = False Then
                PEC.Text = InfoCom("PEC")
            Else
                PEC.Text = ""
            End If

            ' Email1 is used when PredefinitoEmail1 is 1 and Email2 when PredefinitoEmail1 is
            ' null; any other flag value, or an address that fails FormatoEmailCorretto, leaves
            ' Email empty.
            Email.Text = ""

            If IsDBNull(InfoCom("PredefinitoEmail1")) = False Then
                If InfoCom("PredefinitoEmail1") = 1 Then
                    If IsDBNull(InfoCom("Email1")) = False Then
                        EmailCorretta = FormatoEmailCorretto(InfoCom("Email1"))
                        If EmailCorretta = True Then

                            Email.Text = InfoCom("Email1")

                        End If
                    Else
                        Email.Text = ""
                    End If
                End If
            Else
                If IsDBNull(InfoCom("Email2")) = False Then
                    EmailCorretta = FormatoEmailCorretto(InfoCom("Email2"))
                    If EmailCorretta = True Then

                        Email.Text = InfoCom("Email2")

                    End If
                Else
                    Email.Text = ""
                End If

            End If

        End If
        InfoCom.Close()

        ValorizzaVariabiliAnagrafica()

        ' TipoAnagrafica is read after ValorizzaVariabiliAnagrafica runs. If it is empty and a
        ' nonzero index is present, AziendaPrivata is selected.
        If TipoAnagrafica <> "" Then
            If TipoAnagrafica = "AziendaPrivata" Then AziendaPrivata.Checked = True
            If TipoAnagrafica = "UtentePrivato" Then UtentePrivato.Checked = True
            If TipoAnagrafica = "PubblicaAmministrazione" Then PubblicaAmministrazione.Checked = True
        Else
            If Val(IndiceAnagrafica.Text) <> 0 Then AziendaPrivata.Checked = True

        End If

        ' Destination details are cleared on every load before the destination combo is refilled.
        IndiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""

        CaricaComboRagioneSocialeDestinazione()

    End Sub


    Public Sub ControllaEsistenzaAnagrafica(RagioneSocialeTMP As String, CodiceTMP As String)
        Dim Comando As New OleDbCommand
        Dim InfoCom As OleDbDataReader

        ' When Indice.Text holds a nonzero value the warning is hidden without querying. Otherwise
        ' the warning appears when another record has the same name but a different code.
        If Val(Indice.Text) <> 0 Then
            InfoAnagrafica.Visible = False
            CaricaAnagraficaGiaPresente.Visible = False

        Else
            g_Comando = " select Indice from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(RagioneSocialeTMP) & "'  " & " and Codice <> '" & ConvertiInStringa(CodiceTMP) & "' "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            InfoCom = Comando.ExecuteReader
            If (InfoCom.HasRows) Then
                InfoAnagrafica.Text = "Anagrafica già presente"
                InfoAnagrafica.Visible = True
                CaricaAnagraficaGiaPresente.Visible = True

            Else
                InfoAnagrafica.Visible = False
                CaricaAnagraficaGiaPresente.Visible = False

            End If
            InfoCom.Close()

        End If

    End Sub

    ''' <summary>
    ''' Returns True when at least one record matches on "PartitaIva" or "CodiceFiscale". Any other
    ''' CercaDa reruns whatever query g_Comando last held.
    ''' </summary>
    Public Function CercaAnagraficaDa(CercaDa As String) As Boolean
        Dim Comando As New OleDbCommand
        Dim InfoCom As OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = ? "
            ' OleDb binds ? placeholders by position, so this single value fills the only ? and
            ' the parameter name plays no part. Being a parameter, it is not passed through
            ' ConvertiInStringa.
            Comando.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If
        If CercaDa = "CodiceFiscale" Then g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        InfoCom = Comando.ExecuteReader
        If (InfoCom.HasRows) Then
            CercaAnagraficaDa = True

        Else
            CercaAnagraficaDa = False

        End If
        InfoCom.Close()

    End Function

End Class
