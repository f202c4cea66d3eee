Imports System.Security.Cryptography
Imports System.Math
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Drawing
Imports System
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports Newtonsoft.Json


Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form


#Region "Varie"


    ''' <summary>
    ''' Restyles the six price-default pairs (purchase, then sale lists 1 to 5) from their current
    ''' check state. Within each pair, the checked option is set bold and gets ImmaginePredefinito.
    ''' Its partner goes back to regular weight and gets ImmagineNoPredefinito. A pair where neither
    ''' option is checked keeps the look it already had. If both report Checked, the second block of
    ''' the pair runs last and its styling wins. Every call builds fresh Font objects.
    ''' </summary>
    Sub CaricaImmaginiPrezziPredefiniti()

        ' Purchase pair: when the first option is checked, it becomes the marked one and the Ivato
        ' option is shown as not default.
        If PredefinitoAcquisto.Checked Then
            PredefinitoAcquisto.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoAcquistoIvato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileAcquisto.Image = ImmaginePredefinito.Image
            ImmagineIvatoAcquisto.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoAcquistoIvato.Checked Then
            PredefinitoAcquisto.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoAcquistoIvato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileAcquisto.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoAcquisto.Image = ImmaginePredefinito.Image
        End If

        ' The same checked/Ivato block pattern repeats for each sale list, and only the control
        ' names change. A new list needs both blocks and both image controls kept in step.
        If PredefinitoVendita1.Checked Then
            PredefinitoVendita1.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoVendita1Ivato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileVendita1.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita1.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoVendita1Ivato.Checked Then
            PredefinitoVendita1.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoVendita1Ivato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileVendita1.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita1.Image = ImmaginePredefinito.Image
        End If


        If PredefinitoVendita2.Checked Then
            PredefinitoVendita2.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoVendita2Ivato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileVendita2.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita2.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoVendita2Ivato.Checked Then
            PredefinitoVendita2.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoVendita2Ivato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileVendita2.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita2.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita3.Checked Then
            PredefinitoVendita3.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoVendita3Ivato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileVendita3.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita3.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoVendita3Ivato.Checked Then
            PredefinitoVendita3.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoVendita3Ivato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileVendita3.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita3.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita4.Checked Then
            PredefinitoVendita4.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoVendita4Ivato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileVendita4.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita4.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoVendita4Ivato.Checked Then
            PredefinitoVendita4.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoVendita4Ivato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileVendita4.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita4.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita5.Checked Then
            PredefinitoVendita5.Font = New Font("Arial", 9, FontStyle.Bold)
            PredefinitoVendita5Ivato.Font = New Font("Arial", 9, FontStyle.Regular)

            ImmagineImponibileVendita5.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita5.Image = ImmagineNoPredefinito.Image
        End If

        If PredefinitoVendita5Ivato.Checked Then
            PredefinitoVendita5.Font = New Font("Arial", 9, FontStyle.Regular)
            PredefinitoVendita5Ivato.Font = New Font("Arial", 9, FontStyle.Bold)

            ImmagineImponibileVendita5.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita5.Image = ImmaginePredefinito.Image
        End If

    End Sub

    ''' <summary>
    ''' Each of these selection handlers only raises the form-wide Modificato flag and does no
    ''' validation.
    ''' </summary>
    Private Sub NumeroCopieStampaDocumento_SelectedIndexChanged _
    (sender As Object, e As EventArgs) Handles NumeroCopieStampaDocumento.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub StampantePredefinita_SelectedIndexChanged _
    (sender As Object, e As EventArgs) Handles StampantePredefinita.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub ClientDiPostaPredefinito_SelectedIndexChanged _
        (sender As Object, e As EventArgs) Handles ClientDiPostaPredefinito.SelectedIndexChanged

        Modificato = True

        ' An empty client choice clears and locks the alternative path box, so no path is left
        ' without a client. Any other choice only re-enables the box and keeps the path already
        ' typed.
        If ClientDiPostaPredefinito.Text = "" Then
            PercorsoAlternativoClientDiPosta.Text = ""
            PercorsoAlternativoClientDiPosta.Enabled = False
        Else
            PercorsoAlternativoClientDiPosta.Enabled = True
        End If

    End Sub

    Private Sub DimensioneCarattereRigheDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DimensioneCarattereRigheDocumento.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub DimensioneCarattereOggettoModelloSemplificato_SelectedIndexChanged _
        (sender As Object, e As EventArgs) Handles DimensioneCarattereOggettoModelloSemplificato.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub DimensioneCarattereDescrizioneModelloSemplificato_SelectedIndexChanged _
    (sender As Object, e As EventArgs) Handles DimensioneCarattereDescrizioneModelloSemplificato.SelectedIndexChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' MouseUp fires only for mouse clicks, so toggling this box from the keyboard does not pass
    ''' through this handler.
    ''' </summary>
    Private Sub SezioneTotaliInMinuscolo_MouseUp(sender As Object, e As MouseEventArgs) Handles SezioneTotaliInMinuscolo.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' Despite the handler's name, the Handles clause binds it to
    ''' PercentualeCalcoloRitenutaProposta, and that clause is what decides which control triggers
    ''' it.
    ''' </summary>
    Private Sub PercentualeCalcoloRitenuta_TextChanged(sender As Object, e As EventArgs) Handles PercentualeCalcoloRitenutaProposta.TextChanged
        Modificato = True
    End Sub

    Private Sub ImportoMinimoLiquidazioneIva_LostFocus(sender As Object, e As EventArgs) Handles ImportoMinimoLiquidazioneIva.LostFocus

        ' Runs on leaving the box. A value that ConvertiInNumero reads as negative is replaced
        ' with "0,00", using the comma decimal separator. Zero and positive values stay as typed:
        ' -5 becomes 0,00, but 12,5 stays.
        If ConvertiInNumero(ImportoMinimoLiquidazioneIva.Text) < 0 Then
            ImportoMinimoLiquidazioneIva.Text = "0,00"
        End If

    End Sub

    Private Sub ImportoMinimoLiquidazioneIva_TextChanged(sender As Object, e As EventArgs) Handles ImportoMinimoLiquidazioneIva.TextChanged
        Modificato = True
    End Sub

    Private Sub RitenutaAccontoProposta_TextChanged(sender As Object, e As EventArgs) Handles RitenutaAccontoProposta.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' The warning appears only when the click leaves the box checked, that is, on turning the
    ''' option on. Turning it off just sets the flag.
    ''' </summary>
    Private Sub IvaPerCassa_MouseUp(sender As Object, e As MouseEventArgs) Handles IvaPerCassa.MouseUp
        If IvaPerCassa.Checked = True Then
            MsgBox("N.B. Il calcolo dell'iva differita verrà eseguito solo sui documenti che verranno creati da ora.",
                   MsgBoxStyle.Information)
        End If
        Modificato = True
    End Sub

    Private Sub PercentualeRivalsaINPS_TextChanged(sender As Object, e As EventArgs) Handles PercentualeRivalsaINPS.TextChanged
        Modificato = True
    End Sub

    Private Sub PercentualeContributoCassaPrevidenziale_TextChanged(sender As Object, e As EventArgs) Handles PercentualeContributoCassaPrevidenziale.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Unlike the minimum VAT amount, zero also triggers the reset here, and the replacement has no
    ''' decimals: -3 and 0 both become "0", while 4,5 stays.
    ''' </summary>
    Private Sub PercentualeRivalsaINPS_LostFocus(sender As Object, e As EventArgs) Handles PercentualeRivalsaINPS.LostFocus

        If ConvertiInNumero(PercentualeRivalsaINPS.Text) <= 0 Then
            PercentualeRivalsaINPS.Text = "0"
        End If

    End Sub

    Private Sub PercentualeContributoCassaPrevidenziale_LostFocus(sender As Object, e As EventArgs) Handles PercentualeContributoCassaPrevidenziale.LostFocus

        If ConvertiInNumero(PercentualeContributoCassaPrevidenziale.Text) <= 0 Then
            PercentualeContributoCassaPrevidenziale.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' ASCII 46 is the period. Swapping it for a comma as the key is pressed lets the dot key type
    ''' the comma separator used by the default values above. Other keys pass unchanged.
    ''' </summary>
    Private Sub PercentualeRivalsaINPS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PercentualeRivalsaINPS.KeyPress

        Select Case Asc(e.KeyChar)

            Case 46
                e.KeyChar = ","

        End Select

    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as the INPS percentage box.
    ''' </summary>
    Private Sub PercentualeContributoCassaPrevidenziale_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PercentualeContributoCassaPrevidenziale.KeyPress

        Select Case Asc(e.KeyChar)

            Case 46
                e.KeyChar = ","

        End Select

    End Sub

    Private Sub CodiceRigaRivalsaINPS_TextChanged(sender As Object, e As EventArgs) Handles CodiceRigaRivalsaINPS.TextChanged
        Modificato = True
    End Sub

    Private Sub CodiceRigaContributoCassaPrevidenziale_TextChanged(sender As Object, e As EventArgs) Handles CodiceRigaContributoCassaPrevidenziale.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only code is refilled with "#RI" on leaving the box. Trim is used only
    ''' for the test, so a non-blank value keeps its surrounding spaces.
    ''' </summary>
    Private Sub CodiceRigaRivalsaINPS_LostFocus(sender As Object, e As EventArgs) Handles CodiceRigaRivalsaINPS.LostFocus
        If Trim(CodiceRigaRivalsaINPS.Text) = "" Then CodiceRigaRivalsaINPS.Text = "#RI"
    End Sub

    ''' <summary>
    ''' Same rule as the INPS row code, with "#CC" as the refill value.
    ''' </summary>
    Private Sub CodiceRigaContributoCassaPrevidenziale_LostFocus(sender As Object, e As EventArgs) Handles CodiceRigaContributoCassaPrevidenziale.LostFocus
        If Trim(CodiceRigaContributoCassaPrevidenziale.Text) = "" Then CodiceRigaContributoCassaPrevidenziale.Text = "#CC"
    End Sub

    ''' <summary>
    ''' Rebuilds the users grid from scratch: it detaches the data, drops every column, defines
    ''' fifteen columns by hand, then binds a fresh DataSet view of TabellaUtentiDispositiviMobili.
    ''' Later steps address columns by the positions set in the Insert calls, so that order must be
    ''' kept.
    ''' </summary>
    Sub AggiornaGrigliaUtentiDispositiviMobili()

        ' Nothing assigns this variable in the method, so it stays 0 and the widths below simply
        ' copy the editor controls' widths.
        Dim LarghezzaRimanente As Integer

        ' The grid stays hidden while it is rebuilt. It is shown again on both the success path
        ' and the error path.
        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1 : Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        ' With auto generation off, only the columns built below appear. Each DataPropertyName
        ' must match a column name returned by the query for its cells to receive data.
        Griglia.AutoGenerateColumns = False

        ' Select * returns every table column. Columns without a matching grid column are loaded
        ' but never displayed.
        Dim Comando As String = "Select * From TabellaUtentiDispositiviMobili "


        Try

            Dim dsN As New System.Data.DataSet
            Dim AdapterN As New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            Dim ColonnaIndice As DataGridViewTextBoxColumn
            Dim ColonnaNomeUtente As DataGridViewTextBoxColumn
            Dim ColonnaPasswordUtente As DataGridViewTextBoxColumn
            Dim ColonnaStatoUtente As DataGridViewCheckBoxColumn
            Dim ColonnaAmministratoreCloud As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudAnagrafiche As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudArticoli As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudScadenzario As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudScadenzarioSoloConsultazione As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudInterventi As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudInterventiSoloConsultazione As DataGridViewCheckBoxColumn
            Dim ColonnaPermessiCloudInterventiIncaricato As DataGridViewTextBoxColumn
            Dim ColonnaPermessiCloudFatturazioneElettronica As DataGridViewCheckBoxColumn
            Dim ColonnaTipoVisualizzazione As DataGridViewTextBoxColumn
            Dim ColonnaPulsanteDettaglio As DataGridViewImageColumn

            ' Fill stores the rows as a table named TabellaUtentiDispositiviMobili inside dsN, and
            ' the binding step later fetches it back by that name.
            AdapterN.Fill(dsN, "TabellaUtentiDispositiviMobili")


            '----------------------------------------------------------------------
            ' Inserisco una colonna per l’indice nella griglia degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaIndice = New DataGridViewTextBoxColumn
            ' Indice is bound so every grid row carries its key, but the column is hidden after
            ' binding.
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"

            '----------------------------------------------------------------------
            ' Inserisco una colonna per il nome dell'utente
            '----------------------------------------------------------------------
            ColonnaNomeUtente = New DataGridViewTextBoxColumn
            ColonnaNomeUtente.DataPropertyName = "Utente"
            ColonnaNomeUtente.HeaderText = "Utente"
            ColonnaNomeUtente.Name = "Utente"
            ' The width follows the Utente editor box, so the grid column lines up with the
            ' editor.
            ColonnaNomeUtente.Width = Utente.Width + LarghezzaRimanente

            '----------------------------------------------------------------------
            ' Inserisco una colonna per la password dell'utente
            '----------------------------------------------------------------------
            ColonnaPasswordUtente = New DataGridViewTextBoxColumn
            ' The password is bound to the grid, but its column (index 2) is hidden after binding.
            ColonnaPasswordUtente.DataPropertyName = "PasswordUtente"
            ColonnaPasswordUtente.HeaderText = "Password"
            ColonnaPasswordUtente.Name = "PasswordUtente"
            ColonnaPasswordUtente.Width = Password.Width + LarghezzaRimanente

            '----------------------------------------------------------------------
            ' Inserisco una colonna per lo stato degli utenti
            '----------------------------------------------------------------------
            ColonnaStatoUtente = New DataGridViewCheckBoxColumn
            ColonnaStatoUtente.DataPropertyName = "Attivo"
            ColonnaStatoUtente.HeaderText = "Attivo"
            ColonnaStatoUtente.Name = "Attivo"
            ColonnaStatoUtente.DefaultCellStyle.BackColor = Color.LightYellow
            ' The extra 2 pixels make the Attivo column slightly wider than the UtenteAttivo
            ' checkbox.
            ColonnaStatoUtente.Width = UtenteAttivo.Width + LarghezzaRimanente + 2

            '----------------------------------------------------------------------
            ' Inserisco una colonna per il Pulsante che apre un dettaglio su determinate colonne
            '----------------------------------------------------------------------
            ColonnaPulsanteDettaglio = New DataGridViewImageColumn
            ' This column has no data binding, so every row shows the same PulsantePerImmagine
            ' picture. With an empty Name, it is reached by index 4, as the sort settings below
            ' do.
            ColonnaPulsanteDettaglio.Image = PulsantePerImmagine.Image
            ColonnaPulsanteDettaglio.DataPropertyName = ""
            ColonnaPulsanteDettaglio.HeaderText = ""
            ColonnaPulsanteDettaglio.Name = ""
            ColonnaPulsanteDettaglio.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaPulsanteDettaglio.Width = 30

            '----------------------------------------------------------------------
            ' Inserisco una colonna per l’AmministratoreCloud nella griglia dell' anagrafica degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaAmministratoreCloud = New DataGridViewCheckBoxColumn
            ' From here on, the cloud columns are bound so their values travel with each row, but
            ' all of them are hidden after binding. Their width of 100 matters only if they are
            ' shown.
            ColonnaAmministratoreCloud.DataPropertyName = "AmministratoreCloud"
            ColonnaAmministratoreCloud.HeaderText = "AmministratoreCloud"
            ColonnaAmministratoreCloud.Name = "AmministratoreCloud"
            ColonnaAmministratoreCloud.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla scrittura delle anagrafiche degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudAnagrafiche = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudAnagrafiche.DataPropertyName = "PermessiCloudAnagrafiche"
            ColonnaPermessiCloudAnagrafiche.HeaderText = "PermessiCloudAnagrafiche"
            ColonnaPermessiCloudAnagrafiche.Name = "PermessiCloudAnagrafiche"
            ColonnaPermessiCloudAnagrafiche.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla scrittura della griglia degli articoli degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudArticoli = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudArticoli.DataPropertyName = "PermessiCloudArticoli"
            ColonnaPermessiCloudArticoli.HeaderText = "PermessiCloudArticoli"
            ColonnaPermessiCloudArticoli.Name = "PermessiCloudArticoli"
            ColonnaPermessiCloudArticoli.Width = 100


            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla scrittura dello scadenzario degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudScadenzario = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudScadenzario.DataPropertyName = "PermessiCloudScadenzario"
            ColonnaPermessiCloudScadenzario.HeaderText = "PermessiCloudScadenzario"
            ColonnaPermessiCloudScadenzario.Name = "PermessiCloudScadenzario"
            ColonnaPermessiCloudScadenzario.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla sola consultazione dello scadenzario degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudScadenzarioSoloConsultazione = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudScadenzarioSoloConsultazione.DataPropertyName = "PermessiCloudScadenzarioSoloConsultazione"
            ColonnaPermessiCloudScadenzarioSoloConsultazione.HeaderText = "PermessiCloudScadenzarioSoloConsultazione"
            ColonnaPermessiCloudScadenzarioSoloConsultazione.Name = "PermessiCloudScadenzarioSoloConsultazione"
            ColonnaPermessiCloudScadenzarioSoloConsultazione.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla scrittura della griglia degli interventi degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudInterventi = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudInterventi.DataPropertyName = "PermessiCloudInterventi"
            ColonnaPermessiCloudInterventi.HeaderText = "PermessiCloudInterventi"
            ColonnaPermessiCloudInterventi.Name = "PermessiCloudInterventi"
            ColonnaPermessiCloudInterventi.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla sola consultazione della griglia degli interventi degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudInterventiSoloConsultazione = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudInterventiSoloConsultazione.DataPropertyName = "PermessiCloudInterventiSoloConsultazione"
            ColonnaPermessiCloudInterventiSoloConsultazione.HeaderText = "PermessiCloudInterventiSoloConsultazione"
            ColonnaPermessiCloudInterventiSoloConsultazione.Name = "PermessiCloudInterventiSoloConsultazione"
            ColonnaPermessiCloudInterventiSoloConsultazione.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per l'utente degli interventi degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudInterventiIncaricato = New DataGridViewTextBoxColumn
            ' Incaricato and TipoVisualizzazione are text columns, unlike the checkbox permission
            ' columns around them.
            ColonnaPermessiCloudInterventiIncaricato.DataPropertyName = "PermessiCloudInterventiIncaricato"
            ColonnaPermessiCloudInterventiIncaricato.HeaderText = "PermessiCloudInterventiIncaricato"
            ColonnaPermessiCloudInterventiIncaricato.Name = "PermessiCloudInterventiIncaricato"
            ColonnaPermessiCloudInterventiIncaricato.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per i permessi alla fatturazione elettronica degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaPermessiCloudFatturazioneElettronica = New DataGridViewCheckBoxColumn
            ColonnaPermessiCloudFatturazioneElettronica.DataPropertyName = "PermessiCloudFatturazioneElettronica"
            ColonnaPermessiCloudFatturazioneElettronica.HeaderText = "PermessiCloudFatturazioneElettronica"
            ColonnaPermessiCloudFatturazioneElettronica.Name = "PermessiCloudFatturazioneElettronica"
            ColonnaPermessiCloudFatturazioneElettronica.Width = 100

            '----------------------------------------------------------------------
            ' Inserisco una colonna per la tipologia di visualizzazione  del calendario degli interventi degli utenti dispositivi mobili
            '----------------------------------------------------------------------
            ColonnaTipoVisualizzazione = New DataGridViewTextBoxColumn
            ColonnaTipoVisualizzazione.DataPropertyName = "TipoVisualizzazione"
            ColonnaTipoVisualizzazione.HeaderText = "TipoVisualizzazione"
            ColonnaTipoVisualizzazione.Name = "TipoVisualizzazione"
            ColonnaTipoVisualizzazione.Width = 100

            ' Positions 0 to 14 set the final order: Indice, Utente, password, Attivo, the image
            ' column, then the ten cloud columns. The visibility and sort code after the Try
            ' depends on exactly these indexes.
            Griglia.Columns.Insert(0, ColonnaIndice)
            Griglia.Columns.Insert(1, ColonnaNomeUtente)
            Griglia.Columns.Insert(2, ColonnaPasswordUtente)
            Griglia.Columns.Insert(3, ColonnaStatoUtente)
            Griglia.Columns.Insert(4, ColonnaPulsanteDettaglio)

            Griglia.Columns.Insert(5, ColonnaAmministratoreCloud)
            Griglia.Columns.Insert(6, ColonnaPermessiCloudAnagrafiche)
            Griglia.Columns.Insert(7, ColonnaPermessiCloudArticoli)
            Griglia.Columns.Insert(8, ColonnaPermessiCloudScadenzario)
            Griglia.Columns.Insert(9, ColonnaPermessiCloudScadenzarioSoloConsultazione)
            Griglia.Columns.Insert(10, ColonnaPermessiCloudInterventi)
            Griglia.Columns.Insert(11, ColonnaPermessiCloudInterventiSoloConsultazione)
            Griglia.Columns.Insert(12, ColonnaPermessiCloudInterventiIncaricato)
            Griglia.Columns.Insert(13, ColonnaPermessiCloudFatturazioneElettronica)
            Griglia.Columns.Insert(14, ColonnaTipoVisualizzazione)

            ' The columns already exist when the view is bound, so they take their data through
            ' DataPropertyName instead of being generated.
            Griglia.DataSource = dsN.Tables("TabellaUtentiDispositiviMobili").DefaultView

        Catch ex As Exception

            ' On any failure in the query, the fill or the column setup, the message is shown, the
            ' grid is made visible again, and the method exits. It skips the hiding and sort
            ' steps, so the grid shows whatever columns were inserted before the error.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub

        Finally

        End Try

        ' After this, only Utente, Attivo and the image column remain visible. Everything else
        ' stays bound but hidden.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(2).Visible = False
        Griglia.Columns(5).Visible = False
        Griglia.Columns(6).Visible = False
        Griglia.Columns(7).Visible = False
        Griglia.Columns(8).Visible = False
        Griglia.Columns(9).Visible = False
        Griglia.Columns(10).Visible = False
        Griglia.Columns(11).Visible = False
        Griglia.Columns(12).Visible = False
        Griglia.Columns(13).Visible = False
        Griglia.Columns(14).Visible = False

        ' Header clicks cannot re-sort these four columns, so rows keep the order the query
        ' returned.
        Griglia.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        Griglia.Visible = True

        ' Leaves no row highlighted after the reload.
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Resets the editor to a blank new-user state: empty index, name, password and assigned user;
    ''' Attivo checked; every cloud permission unchecked; calendar view set to "Settimanale". With
    ''' an empty index, Val gives 0, so the next save inserts unless a row has Indice 0.
    ''' </summary>
    Sub PulisciCampiGrigliaUtentiDispositiviMobili()

        IndiceUtenteDispositiviMobili.Text = ""

        Utente.Text = ""
        Password.Text = ""

        UtenteAttivo.Checked = True

        AmministratoreCloud.Checked = False
        PermessiCloudAnagrafiche.Checked = False
        PermessiCloudArticoli.Checked = False
        PermessiCloudScadenzario.Checked = False
        PermessiCloudScadenzarioSoloConsultazione.Checked = False
        PermessiCloudInterventi.Checked = False
        PermessiCloudInterventiSoloConsultazione.Checked = False
        PermessiCloudInterventiIncaricato.Text = ""
        PermessiCloudInterventiTipoVisualizzazioneCalendario.Text = "Settimanale"
        PermessiCloudFatturazioneElettronica.Checked = False



        ' Clears the selection so no grid row appears tied to the blank editor.
        Griglia.ClearSelection()

        ' Both group boxes are left disabled after every reset.
        GroupBox19.Enabled = False
        GroupBox47.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves the editor either as an update or as a new row. It decides by whether
    ''' IndiceUtenteDispositiviMobili matches an existing Indice, then reloads the grid and clears
    ''' the editor.
    ''' </summary>
    Private Sub InserisciUtenteDispositiviMobili_Click(sender As Object, e As EventArgs) Handles InserisciUtenteDispositiviMobili.Click


        Dim Cmd As New OleDb.OleDbCommand
        Dim CmdR As OleDb.OleDbDataReader

        ' The name must be non-empty. There is no Trim, so a name made only of spaces passes this
        ' check.
        If Utente.Text = "" Then
            MsgBox("Attenzione, inserire il nome dell'utente!", MsgBoxStyle.Critical)
            Utente.Focus()
            Exit Sub
        End If

        ' The password must be 4 to 10 characters: "abc" and an 11-character string are rejected,
        ' while "abcd" and "abcdefghij" pass. The empty case is also caught by Len < 4.
        If Password.Text = "" Or Len(Password.Text) < 4 Or Len(Password.Text) > 10 Then
            MsgBox("Attenzione la lunghezza della password dev'esser compresa tra 4 e 10 caratteri!", MsgBoxStyle.Critical)
            Password.Focus()
            Exit Sub
        End If


        ' Val turns the index text into a number, so an empty or non-numeric box gives 0 and the
        ' lookup matches only a row with Indice 0; otherwise the insert branch runs. The shared
        ' g_Comando string is then reused for the write.
        g_Comando = "Select Indice FROM TabellaUtentiDispositiviMobili where indice = " & Val(IndiceUtenteDispositiviMobili.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' The reader is used only for HasRows. Every path closes it before leaving or before
        ' ExecuteNonQuery runs on the same connection.
        CmdR = Cmd.ExecuteReader()

        If CmdR.HasRows Then
            ' Answering No closes the reader and exits without touching the database or the editor
            ' fields.
            If (MsgBox("Attenzione modificare l'utente selezionato?",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo)) = vbNo Then
                CmdR.Close()
                Exit Sub
            End If

            g_Comando = "UPDATE TabellaUtentiDispositiviMobili SET "
            ' Text values pass through FunzioniGenerali.ConvertiInStringa before being wrapped in
            ' single quotes.
            g_Comando = g_Comando & "Utente = '" & FunzioniGenerali.ConvertiInStringa(Utente.Text) & "', "
            g_Comando = g_Comando & "PasswordUtente = '" & FunzioniGenerali.ConvertiInStringa(Password.Text) & "', "
            ' CheckState.GetHashCode yields the enum's integer value, 0 for Unchecked and 1 for
            ' Checked, and that number is written as the column value.
            g_Comando = g_Comando & "Attivo = " & UtenteAttivo.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "AmministratoreCloud = " & AmministratoreCloud.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudAnagrafiche = " & PermessiCloudAnagrafiche.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudArticoli = " & PermessiCloudArticoli.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudScadenzario = " & PermessiCloudScadenzario.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudScadenzarioSoloConsultazione = " & PermessiCloudScadenzarioSoloConsultazione.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudInterventi = " & PermessiCloudInterventi.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudInterventiSoloConsultazione = " & PermessiCloudInterventiSoloConsultazione.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "PermessiCloudInterventiIncaricato = '" & FunzioniGenerali.ConvertiInStringa(PermessiCloudInterventiIncaricato.Text) & "', "
            g_Comando = g_Comando & "PermessiCloudFatturazioneElettronica = " & PermessiCloudFatturazioneElettronica.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "TipoVisualizzazione = '" & FunzioniGenerali.ConvertiInStringa(PermessiCloudInterventiTipoVisualizzazioneCalendario.Text) & "' "
            ' The WHERE uses the same Val of the index box as the lookup, so the row updated is
            ' the one just found.
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceUtenteDispositiviMobili.Text) & " "

        Else

            ' The column list and the VALUES part must stay in the same order, with thirteen
            ' entries each. Indice is not supplied here.
            g_Comando = "INSERT INTO TabellaUtentiDispositiviMobili (Utente, PasswordUtente, Attivo, AmministratoreCloud, PermessiCloudAnagrafiche, PermessiCloudArticoli, PermessiCloudScadenzario, PermessiCloudScadenzarioSoloConsultazione, PermessiCloudInterventi, PermessiCloudInterventiSoloConsultazione, PermessiCloudInterventiIncaricato, PermessiCloudFatturazioneElettronica, TipoVisualizzazione ) "
            g_Comando = g_Comando & ""
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Utente.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Password.Text) & "', "
            g_Comando = g_Comando & "" & UtenteAttivo.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & AmministratoreCloud.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudAnagrafiche.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudArticoli.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudScadenzario.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudScadenzarioSoloConsultazione.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudInterventi.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "" & PermessiCloudInterventiSoloConsultazione.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(PermessiCloudInterventiIncaricato.Text) & "', "
            g_Comando = g_Comando & "" & PermessiCloudFatturazioneElettronica.CheckState.GetHashCode & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(PermessiCloudInterventiTipoVisualizzazioneCalendario.Text) & "' "
            g_Comando = g_Comando & ")"

        End If

        CmdR.Close()

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' Runs the UPDATE or the INSERT built above on the shared connection.
        Cmd.ExecuteNonQuery()

        Cmd.Dispose()

        ' The reload comes first, so the grid shows the saved data. The editor is then returned to
        ' the blank state, with focus on the name box for the next user.
        AggiornaGrigliaUtentiDispositiviMobili()

        PulisciCampiGrigliaUtentiDispositiviMobili()

        Utente.Focus()

    End Sub

    ''' <summary>
    ''' Enter in the name box moves focus to the password box, and Escape discards the editor
    ''' contents through the reset method.
    ''' </summary>
    Private Sub Utente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Utente.KeyPress

        Dim Tasto As Short

        Tasto = Asc(e.KeyChar)

        Select Case Tasto

            Case 13
                Password.Focus()

            Case 27
                PulisciCampiGrigliaUtentiDispositiviMobili()

        End Select

        ' Only Enter is marked as handled, so the text box does not act on that keystroke. Escape
        ' and every other key are left for normal processing.
        e.Handled = Convert.ToInt32(e.KeyChar) = Windows.Forms.Keys.Enter

    End Sub

    ''' <summary>
    ''' Enter in the password box saves exactly as the insert button does, and Escape resets the
    ''' editor.
    ''' </summary>
    Private Sub Password_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Password.KeyPress

        Dim Tasto As Short

        Tasto = Asc(e.KeyChar)

        Select Case Tasto

            Case 13
                ' The click handler is called directly. It reads neither sender nor e, so the
                ' arguments passed here have no effect on the save.
                InserisciUtenteDispositiviMobili_Click("", AcceptButton)

            Case 27
                PulisciCampiGrigliaUtentiDispositiviMobili()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = Windows.Forms.Keys.Enter

    End Sub

#End Region

End Class
