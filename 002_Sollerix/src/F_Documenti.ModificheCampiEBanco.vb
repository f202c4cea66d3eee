' Marks the form as changed whenever one of its document fields is edited, so that closing it can
' ask for confirmation first. Four amount boxes also show or hide a label that appears only while
' the box is empty and unfocused. RegistraDocumentoDaBanco saves a document with no confirmation
' messages by calling the form's own new, load and save routines in a fixed order, taking the
' document index from g_IndiceDocumento. Two query functions read one column of TabellaDocumenti
' for the current Indice: one checks the stored IndiceAnagrafica, the other compares the stored
' TotaleDocumento with the total on the form.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region 


    ''' <summary>
    ''' The handlers that follow only raise the shared Modificato flag; Chiudi_Click reads that flag
    ''' to decide whether VerificaModificato must be asked before the form closes.
    ''' </summary>
    Private Sub Porto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Porto.TextChanged
        Modificato = True
    End Sub

    Private Sub Aspetto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aspetto.TextChanged
        Modificato = True
    End Sub

    Private Sub Tipologia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub Colli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Colli.TextChanged
        Modificato = True
    End Sub

    Private Sub Peso_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Peso.TextChanged
        Modificato = True
    End Sub

    Private Sub DataCompilazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub LuogoCarico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub LuogoScarico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub Compilatore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub LuogoCompilazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub RagioneSocialeCaricatore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub DatiCaricatore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub CodiceAutomezzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAutomezzo.TextChanged
        Modificato = True
    End Sub

    Private Sub DescrizioneAutomezzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneAutomezzo.TextChanged
        Modificato = True
    End Sub

    Private Sub Modello_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Modello.TextChanged
        Modificato = True
    End Sub

    Private Sub Targa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Targa.TextChanged
        Modificato = True
    End Sub

    Private Sub Proprietario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Proprietario.TextChanged
        Modificato = True
    End Sub

    Private Sub CodiceVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub RagioneSocialeVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub IndirizzoVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub CapVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub ComuneVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub ProvinciaVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub PartitaIvaVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIvaVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub NumeroIscrizioneAlboVettore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroIscrizioneAlboVettore.TextChanged
        Modificato = True
    End Sub

    Private Sub CodiceCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub RagioneSocialeCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub IndirizzoCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub CapCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub ComuneCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub ProvinciaCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub PartitaIvaCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub CodiceFiscaleCommittente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Modificato = True
    End Sub

    Private Sub PercentualeRitenuta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeRitenuta.TextChanged
        Modificato = True
    End Sub

    Private Sub PercentualeCalcoloRitenuta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeCalcoloRitenuta.TextChanged
        Modificato = True
    End Sub

    Private Sub TotaleRitenuta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TotaleRitenuta.TextChanged
        Modificato = True
    End Sub

    Private Sub PercentualeEnasarco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeEnasarco.TextChanged
        Modificato = True
    End Sub

    Private Sub PercentualeCalcoloEnasarco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeCalcoloEnasarco.TextChanged
        Modificato = True
    End Sub

    Private Sub TotaleEnasarco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TotaleEnasarco.TextChanged
        Modificato = True
    End Sub

    Private Sub ImportoSpese_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoSpese.TextChanged
        Modificato = True
        ' The label works as a placeholder for the box. If the text is "" and focus is elsewhere,
        ' the label shows; typing "5" hides it. The check runs only when the text changes, so a
        ' change of focus alone does not update the label here.
        If ImportoSpese.Text = "" And Not ImportoSpese.Focused Then
            LabelImportoSpese.Visible = True
        Else
            LabelImportoSpese.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to PagamentoAcconto and only marks the form as
    ''' changed.
    ''' </summary>
    Private Sub ContoAcconto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PagamentoAcconto.TextChanged
        Modificato = True
    End Sub

    Private Sub ImportoAcconto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoAcconto.TextChanged
        Modificato = True
        ' Uses the same placeholder rule as ImportoSpese: LabelImportoAcconto is visible only
        ' while the box is empty and unfocused.
        If ImportoAcconto.Text = "" And Not ImportoAcconto.Focused Then
            LabelImportoAcconto.Visible = True
        Else
            LabelImportoAcconto.Visible = False
        End If
    End Sub

    Private Sub ImportoBollo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoBollo.TextChanged
        Modificato = True
        ' Uses the same placeholder rule, this time for the stamp-duty amount box and
        ' LabelImportoBollo.
        If ImportoBollo.Text = "" And Not ImportoBollo.Focused Then
            LabelImportoBollo.Visible = True
        Else
            LabelImportoBollo.Visible = False
        End If
    End Sub

    Private Sub IvaBollo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IvaBollo.TextChanged
        Modificato = True
    End Sub

    Private Sub ImportoSottraiAggiungi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoSottraiAggiungi.TextChanged
        Modificato = True
        ' This box drives LabelImportoAnticipazione rather than a label named after itself, but it
        ' follows the same empty-and-unfocused rule.
        If ImportoSottraiAggiungi.Text = "" And Not ImportoSottraiAggiungi.Focused Then
            LabelImportoAnticipazione.Visible = True
        Else
            LabelImportoAnticipazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A checkbox changes state on the mouse click, so the form is marked changed on MouseUp. Any
    ''' mouse release over the control sets the flag, even if the value ends up unchanged.
    ''' </summary>
    Private Sub NascondiScadenzeInStampa_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiScadenzeInStampa.MouseUp
        Modificato = True
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        ' With Resume Next active, an error raised inside VerificaModificato or Close is skipped
        ' and the routine carries on to its next statement instead of passing the error to the
        ' caller.
        On Error Resume Next
        ' The prompt is asked only when something was edited. If VerificaModificato returns False
        ' the close is cancelled and the form stays open with its edits.
        If Modificato Then
            If Not VerificaModificato() Then
                Exit Sub
            End If
        End If
        Close()
        On Error GoTo 0
    End Sub

#Region "Funzione Registra Documento DA Banco"

    Public Sub RegistraDocumentoDaBanco()

        'Registra è una variazione della funzione NuovoDocumento e si serve della stessa
        'Non ho bisogno di particolari variabili, uso le stesse di NuovoDocumento

        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
  

        ' The form is first reset as if New had been clicked, so the load that follows fills a
        ' clean document. The values for Indice and DataLiquidazioneIva are set after this reset.
        NuovoDocumento_Click("", AcceptButton)
        ' The index to register comes from the global set by the caller. It goes into Indice
        ' before CaricaDocumento runs, and the global is cleared straight away so it is not reused
        ' for a later document.
        Indice.Text = g_IndiceDocumento
        g_IndiceDocumento = 0
        CaricaDocumento()
        CaricaDatiBancari()
        ' Assigning Now.Date to a Text property converts the date to a string in the current
        ' culture's format, with the time part at midnight.
        DataLiquidazioneIva.Text = Now.Date
        ' The save runs as if Save were clicked, while the message flag is still True.
        SalvaDocumento_Click("", AcceptButton)

        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False

    End Sub


#End Region

#Region "Verifica Intervento Massivo Sul Documento"

    ''' <summary>
    ''' Returns True only when a record with the form's Indice exists and its IndiceAnagrafica
    ''' equals 0. It returns False when Indice is 0 or non-numeric, when no row is found, or when
    ''' the stored value is nonzero.
    ''' </summary>
    Function DocumentoEsistenteMaSenzaCliente() As Boolean


        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Dim Lettore As OleDb.OleDbDataReader

        DocumentoEsistenteMaSenzaCliente = False

        ' Val reads only the leading numeric part of the text: "abc" gives 0 and exits here, while
        ' "12x" gives 12.
        If Val(Indice.Text) = 0 Then Exit Function

        ' Only the numeric result of Val is concatenated into the SQL, so the query always
        ' receives a number.
        Sql = "Select IndiceAnagrafica FROM TabellaDocumenti where Indice = " & Val(Indice.Text)
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        ' Runs on the shared ConnessioneDB, which must already be open. Only the first row
        ' returned is read.
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows Then

            Lettore.Read()
            If Lettore.Item("IndiceAnagrafica") = 0 Then
                DocumentoEsistenteMaSenzaCliente = True
            Else
                DocumentoEsistenteMaSenzaCliente = False
            End If

        End If

        ' Every path after ExecuteReader reaches this line, so the reader is closed before the
        ' function returns and the shared connection is free for the next command.
        Lettore.Close()

    End Function

    ''' <summary>
    ''' Returns True when the stored TotaleDocumento for the form's Indice differs from the value
    ''' ConvertiInNumero gives for the total on the form. For example, a stored 100 against a form
    ''' value of 120 returns True. It returns False for Indice 0 or when no row is found.
    ''' </summary>
    Function DocumentoEsistenteMaConImportoDiverso() As Boolean


        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String
        Dim Lettore As OleDb.OleDbDataReader


        DocumentoEsistenteMaConImportoDiverso = False

        If Val(Indice.Text) = 0 Then Exit Function

        Sql = "Select TotaleDocumento FROM TabellaDocumenti where Indice = " & Val(Indice.Text)
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows Then

            Lettore.Read()
            ' The comparison is made on numbers, not text, so the stored value and the form value
            ' match whenever they are numerically equal, however the form text is formatted.
            If Lettore.Item("TotaleDocumento") <> ConvertiInNumero(TotaleDocumento.Text) Then
                DocumentoEsistenteMaConImportoDiverso = True
            Else
                DocumentoEsistenteMaConImportoDiverso = False
            End If

        End If

        Lettore.Close()

    End Function

#End Region

End Class
