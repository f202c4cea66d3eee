Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali
Imports vb = Microsoft.VisualBasic
Imports System.IO


Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form


#Region "Gestione Form"

    ''' <summary>
    ''' Drives the prima nota form's window handling, its search filter and the saving of its
    ''' settings. When shown, the form reads its size and state from a shared ini file. On resize it
    ''' widens the description column to fill the window. CompilaQuerySelezioneGenerale turns the
    ''' search fields into SQL conditions that each start with " and ", so callers can append them
    ''' to an existing WHERE clause. On closing, the form saves its options, logs a changed
    ''' automatic-movement setting, and writes the start date to the configuration table before
    ''' updating the global copies.
    ''' </summary>
    Private Sub F_PrimaNota_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Conto.Visible = True Then
            ' For a 1280-wide form the column is 318 wide when Conto is shown and 469 when it is
            ' hidden; either way it grows one-for-one with the form width.
            ColumnDescrizione.Width = Me.Width - 1280 + 318
        Else
            ColumnDescrizione.Width = Me.Width - 1280 + 469
        End If
    End Sub

    Private Sub F_PrimaNota_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Because Not binds looser than =, this test is true only when the ini file exists.
        If Not System.IO.File.Exists(g_CartellaCondivisa + "\ResizeForm.ini") = False Then
            ' "No" restores the saved size and centres the form, "Si" maximizes it, and any other
            ' value leaves the designer size.
            If LeggiSuIni(g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form: a 1000-high working area and a 600-high form
                ' give Top 200.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

#End Region

    Public Function CompilaQuerySelezioneGenerale() As String

        Dim Query As String
        Query = ""

        ' These three tests exclude each other: both dates give a range, one date gives an open
        ' bound, and neither adds no date condition.
        If IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = True Then
            Query = Query + " and TabellaPrimaNota.data >= datevalue( '" + Dal.Text + "') " _
            + " and TabellaPrimaNota.data <= datevalue( '" + Al.Text + "') "
        End If

        If IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = False Then
            Query = Query + " and TabellaPrimaNota.data >= datevalue( '" + Dal.Text + "') "
        End If

        If IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) = True Then
            Query = Query + " and TabellaPrimaNota.data <= datevalue( '" + Al.Text + "') "
        End If

        If ContoRic.Text <> "" Then
            Query = Query + " and TabellaPrimaNota.Conto = '" + ConvertiInStringa(ContoRic.Text) + "'"
        End If

        ' The % wildcards on both sides make these substring matches.
        If DescrizioneRic.Text <> "" Then Query = Query + " and TabellaPrimaNota.Descrizione like '%" + ConvertiInStringa(DescrizioneRic.Text) + "%' "
        If SoggettoRic.Text <> "" Then Query = Query + " and TabellaPrimaNota.Soggetto like '%" + ConvertiInStringa(SoggettoRic.Text) + "%' "

        If Tipo.Text = "Automatici" Then
            Query += " and (TabellaPrimaNota.IndiceAssociatoScadenza > 0 or TabellaPrimaNota.IndiceAssociatoDocumento > 0) "
        End If

        If Tipo.Text = "Manuali" Then
            ' A row whose two indexes are one null and one zero matches neither Automatici nor
            ' Manuali.
            Query += " and ((TabellaPrimaNota.IndiceAssociatoScadenza = 0 and TabellaPrimaNota.IndiceAssociatoDocumento = 0) or (isnull(TabellaPrimaNota.IndiceAssociatoScadenza) and isnull(TabellaPrimaNota.IndiceAssociatoDocumento))) "
        End If

        ' Returns an empty string when no search field is set.
        Return Query

    End Function

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Public Sub PulisciCampi()
        Indice.Text = ""
        Data.Text = ""
        Conto.Text = ""
        Descrizione.Text = ""
        Soggetto.Text = ""
        Entrate.Text = ""
        Uscite.Text = ""
        Immagine.Image = ImmagineManuale.Image
        Griglia.ClearSelection()
    End Sub

    Private Sub F_PrimaNota_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any error from closing the print preview is ignored, then normal error handling resumes.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        On Error GoTo 0

        ' Boolean.GetHashCode yields 1 for checked and 0 for unchecked, which is stored as an
        ' integer.
        ScriviVarInteger("F_PrimaNota_DisabilitaCreazioneAutomaticaMovimenti", DisabilitaCreazioneAutomaticaMovimenti.Checked.GetHashCode())
        ScriviVarString("F_PrimaNota_Ordinamento", Ordinamento.Text)
        ScriviVarString("F_PrimaNota_Tipo", Tipo.Text)

        ' A log entry is written only when the checkbox changed during this session and operation
        ' logging is enabled.
        If ModificatoStatoCheckDisabilitaCreazioneAutomaticaMovimenti = True Then
            If g_DisabilitaLogOperazioni = False Then
                If DisabilitaCreazioneAutomaticaMovimenti.Checked = True Then
                    ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Modifica creazione automatica movimenti in prima nota (Stato: disabilitata)", False)
                Else
                    ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Modifica creazione automatica movimenti in prima nota (Stato: abilitata)", False)
                End If
            End If
        End If

        g_DisabilitaCreazioneAutomaticaMovimenti = DisabilitaCreazioneAutomaticaMovimenti.Checked

        ' The date is written to the database before the global is updated; DateValue throws if
        ' the field does not hold a date.
        SalvaDataInizioPrimaNota()
        g_DataInizioPrimaNota = vb.DateValue(DataInizioPrimaNota.Text)
        SalvaDimensioniDelForm(Me.Name, CStr(Me.Width), CStr(Me.Height), Me.WindowState)

    End Sub

    Public Sub SalvaDataInizioPrimaNota()

        Dim Comando As New OleDb.OleDbCommand

        Dim Tabella As OleDb.OleDbDataReader
        ' If configuration row 1 is missing, g_Comando keeps this SELECT, and that SELECT is what
        ' ExecuteNonQuery runs.
        g_Comando = "Select Indice from TabellaConfigurazioni where indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader
        If Tabella.HasRows Then
            Tabella.Read()
            g_Comando = ("UPDATE TabellaConfigurazioni SET ")
            g_Comando = g_Comando + ("DataInizioPrimaNota = '" & CStr(DateValue(DataInizioPrimaNota.Text)) & "'")
        End If
        ' The reader must be closed before the same connection can run the next command.
        Tabella.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

End Class
