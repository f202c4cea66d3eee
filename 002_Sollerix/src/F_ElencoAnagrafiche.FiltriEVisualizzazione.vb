' Event handlers for the search and display controls of the registry list form; every path ends in
' a call to AggiornaGriglia. When one of the combo boxes Campo3 to Campo9, Stato or
' ZonaDestinazione gets focus, its drop-down is refilled from the database with up to 99 distinct
' values that sort at or after what is already typed. Typing in a filter field, or picking a combo
' item, calls AggiornaGriglia at once. The "Visualizza" check boxes, the two search-mode options
' and Tipologia first save their state through ScriviVarInteger or ScriviVarString under keys
' prefixed "F_ElencoAnagrafiche_", then call AggiornaGriglia. All queries go through the shared
' ConnessioneDB connection and write their SQL text into the shared g_Comando variable.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ActiveReports
Imports Ionic.Zip

Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills Campo3's drop-down each time it gets focus, so the list follows what the user has
    ''' typed so far. The query runs synchronously on the shared ConnessioneDB, which must already
    ''' be open, and it blocks the UI until the reader is done. Campo4 to Campo9, Stato and
    ''' ZonaDestinazione follow the same steps with their own column.
    ''' </summary>
    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        ' Hides the companion label as soon as the box is entered.
        LabelCampo3.Visible = False
        ' The caret position and selection length are read before Items.Clear and written back
        ' after it, so the user's editing position in the text part survives the refill.
        Dim Start As Long = Campo3.SelectionStart
        Dim Lung As Long = Campo3.SelectionLength
        Campo3.Items.Clear()
        Campo3.SelectionStart = Start
        Campo3.SelectionLength = Lung
        ' g_Comando is shared state and is overwritten here, so any code that reads it later sees
        ' this query. TOP 99 caps the list, and GROUP BY makes each value appear once, in
        ' ascending order.
        g_Comando = " select Top 99 Campo3 from TabellaAnagrafiche where Campo3 >= ? group by Campo3 ORDER by Campo3 "
        cmd.CommandText = g_Comando
        ' The single "?" placeholder is bound by position; OleDb ignores the "@Valore" name. A
        ' space is appended to the typed text, so typing "Ro" binds "Ro " and the list starts from
        ' the first value that sorts at or after "Ro " (for example "Roma", then later values),
        ' not from the top of the table.
        cmd.Parameters.AddWithValue("@Valore", Campo3.Text & " ")
        cmd.Connection = ConnessioneDB
        ' The command has no transaction and is not disposed here; only the reader is closed at
        ' the end.
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Empty values are not added, so a blank row in the table does not show up as an
                ' empty item in the list.
                If reader.Item("Campo3") <> "" Then Campo3.Items.Add(reader.Item("Campo3"))
            Loop
        End If
        ' Closing the reader frees the shared connection for the next command; an exception inside
        ' the loop would skip this line.
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, applied to column Campo4 of TabellaAnagrafiche.
    ''' </summary>
    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo4.Visible = False
        Dim Start As Long = Campo4.SelectionStart
        Dim Lung As Long = Campo4.SelectionLength
        ' The selection is saved above and restored below, on both sides of the clear.
        Campo4.Items.Clear()
        Campo4.SelectionStart = Start
        Campo4.SelectionLength = Lung
        ' At most 99 distinct Campo4 values, starting from the typed text plus a space.
        g_Comando = " select Top 99 Campo4 from TabellaAnagrafiche where Campo4 >= ? group by Campo4 ORDER by Campo4 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo4.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Blank Campo4 values are skipped.
                If reader.Item("Campo4") <> "" Then Campo4.Items.Add(reader.Item("Campo4"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, on column Campo5.
    ''' </summary>
    Private Sub Campo5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo5.Visible = False
        Dim Start As Long = Campo5.SelectionStart
        Dim Lung As Long = Campo5.SelectionLength
        Campo5.Items.Clear()
        Campo5.SelectionStart = Start
        Campo5.SelectionLength = Lung
        ' TOP 99 distinct values of Campo5 at or after the typed prefix.
        g_Comando = " select Top 99 Campo5 from TabellaAnagrafiche where Campo5 >= ? group by Campo5 ORDER by Campo5 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo5.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Campo5") <> "" Then Campo5.Items.Add(reader.Item("Campo5"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, on column Campo6.
    ''' </summary>
    Private Sub Campo6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo6.Visible = False
        Dim Start As Long = Campo6.SelectionStart
        Dim Lung As Long = Campo6.SelectionLength
        Campo6.Items.Clear()
        Campo6.SelectionStart = Start
        Campo6.SelectionLength = Lung
        ' TOP 99 distinct values of Campo6 at or after the typed prefix.
        g_Comando = " select Top 99 Campo6 from TabellaAnagrafiche where Campo6 >= ? group by Campo6 ORDER by Campo6 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo6.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Campo6") <> "" Then Campo6.Items.Add(reader.Item("Campo6"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, on column Campo7.
    ''' </summary>
    Private Sub Campo7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo7.Visible = False
        Dim Start As Long = Campo7.SelectionStart
        Dim Lung As Long = Campo7.SelectionLength
        Campo7.Items.Clear()
        Campo7.SelectionStart = Start
        Campo7.SelectionLength = Lung
        ' TOP 99 distinct values of Campo7 at or after the typed prefix.
        g_Comando = " select Top 99 Campo7 from TabellaAnagrafiche where Campo7 >= ? group by Campo7 ORDER by Campo7 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo7.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Campo7") <> "" Then Campo7.Items.Add(reader.Item("Campo7"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, on column Campo8.
    ''' </summary>
    Private Sub Campo8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo8.Visible = False
        Dim Start As Long = Campo8.SelectionStart
        Dim Lung As Long = Campo8.SelectionLength
        Campo8.Items.Clear()
        Campo8.SelectionStart = Start
        Campo8.SelectionLength = Lung
        ' TOP 99 distinct values of Campo8 at or after the typed prefix.
        g_Comando = " select Top 99 Campo8 from TabellaAnagrafiche where Campo8 >= ? group by Campo8 ORDER by Campo8 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo8.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Campo8") <> "" Then Campo8.Items.Add(reader.Item("Campo8"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill as Campo3's focus handler, on column Campo9.
    ''' </summary>
    Private Sub Campo9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelCampo9.Visible = False
        Dim Start As Long = Campo9.SelectionStart
        Dim Lung As Long = Campo9.SelectionLength
        Campo9.Items.Clear()
        Campo9.SelectionStart = Start
        Campo9.SelectionLength = Lung
        ' TOP 99 distinct values of Campo9 at or after the typed prefix.
        g_Comando = " select Top 99 Campo9 from TabellaAnagrafiche where Campo9 >= ? group by Campo9 ORDER by Campo9 "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Campo9.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Campo9") <> "" Then Campo9.Items.Add(reader.Item("Campo9"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill on column Stato; the list holds the distinct values of that column already
    ''' present in TabellaAnagrafiche.
    ''' </summary>
    Private Sub Stato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelStato.Visible = False
        Dim Start As Long = Stato.SelectionStart
        Dim Lung As Long = Stato.SelectionLength
        Stato.Items.Clear()
        Stato.SelectionStart = Start
        Stato.SelectionLength = Lung
        ' TOP 99 distinct Stato values at or after the typed prefix.
        g_Comando = " select Top 99 Stato from TabellaAnagrafiche where Stato >= ? group by Stato ORDER by Stato "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", Stato.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty values become list items.
                If reader.Item("Stato") <> "" Then Stato.Items.Add(reader.Item("Stato"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Same refill, but the values come from TabellaDestinazioniAnagrafica, not TabellaAnagrafiche.
    ''' The label hidden here is LabelZona.
    ''' </summary>
    Private Sub ZonaDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.GotFocus
        Dim cmd As OleDbCommand = New OleDbCommand

        LabelZona.Visible = False
        Dim Start As Long = ZonaDestinazione.SelectionStart
        Dim Lung As Long = ZonaDestinazione.SelectionLength
        ZonaDestinazione.Items.Clear()
        ZonaDestinazione.SelectionStart = Start
        ZonaDestinazione.SelectionLength = Lung
        ' TOP 99 distinct ZonaDestinazione values at or after the typed prefix, read from the
        ' destinations table.
        g_Comando = " select Top 99 ZonaDestinazione from TabellaDestinazioniAnagrafica where ZonaDestinazione >= ? group by ZonaDestinazione ORDER by ZonaDestinazione "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("@Valore", ZonaDestinazione.Text & " ")
        cmd.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            Do While reader.Read()
                ' Only non-empty zones become list items.
                If reader.Item("ZonaDestinazione") <> "" Then ZonaDestinazione.Items.Add(reader.Item("ZonaDestinazione"))
            Loop
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Every Visualizza*_MouseUp handler stores its check box state under "F_ElencoAnagrafiche_"
    ''' plus the control name, then calls AggiornaGriglia. They use MouseUp, not CheckedChanged, so
    ''' toggling a box with the keyboard saves nothing and calls nothing here.
    ''' </summary>
    Private Sub VisualizzaNome_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaNome.MouseUp
        ' CheckState.GetHashCode returns the enum's underlying value: 0 for Unchecked, 1 for
        ' Checked, 2 for Indeterminate. Click comes before MouseUp in WinForms, so this stores the
        ' state the box has after the toggle.
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaNome", VisualizzaNome.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaCognome state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaCognome_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCognome.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCognome", VisualizzaCognome.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaIndirizzo state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaIndirizzo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaIndirizzo.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaIndirizzo", VisualizzaIndirizzo.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaCap state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCap.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCap", VisualizzaCap.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaProvincia state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaProvincia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaProvincia.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaProvincia", VisualizzaProvincia.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaComune state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaComune_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaComune.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaComune", VisualizzaComune.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaStato state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaStato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaStato.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaStato", VisualizzaStato.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaPIva state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaPIva_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaPIva.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaPIva", VisualizzaPIva.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaCodiceFiscale state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaCodiceFiscale_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCodiceFiscale.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCodiceFiscale", VisualizzaCodiceFiscale.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaCodiceIdentificativoFE state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaCodiceIdentificativoFE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCodiceIdentificativoFE.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCodiceIdentificativoFE", VisualizzaCodiceIdentificativoFE.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaPEC state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaPEC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaPEC.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaPEC", VisualizzaPEC.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaRecapiti state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaRecapiti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaRecapiti.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaRecapiti", VisualizzaRecapiti.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaEmail state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaEmail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaEmail.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaEmail", VisualizzaEmail.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaWeb state, then calls AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaWeb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaWeb.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaWeb", VisualizzaWeb.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Campo1 to Campo9 each have their own check box, saved under a matching key.
    ''' </summary>
    Private Sub VisualizzaCampo1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo1.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo1", VisualizzaCampo1.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo2.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo2", VisualizzaCampo2.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo3.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo3", VisualizzaCampo3.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo4.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo4", VisualizzaCampo4.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo5.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo5", VisualizzaCampo5.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo6.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo6", VisualizzaCampo6.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo7.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo7", VisualizzaCampo7.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo8.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo8", VisualizzaCampo8.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaCampo9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaCampo9.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaCampo9", VisualizzaCampo9.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stores the VisualizzaAgente state, the last of the column switches, then calls
    ''' AggiornaGriglia.
    ''' </summary>
    Private Sub VisualizzaAgente_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaAgente.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_VisualizzaAgente", VisualizzaAgente.CheckState.GetHashCode)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Each *_KeyUp filter handler calls AggiornaGriglia on every key release except Tab. When
    ''' focus arrives by Tab, the Tab KeyUp is raised on the newly focused control, so excluding it
    ''' stops a refresh on mere navigation. Arrows, Shift and other non-editing keys still trigger
    ''' one.
    ''' </summary>
    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Codice filter: any key release except Tab calls AggiornaGriglia.
    ''' </summary>
    Private Sub Codice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Codice.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Nome_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Nome.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Cognome_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cognome.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Indirizzo filter: any key release except Tab calls AggiornaGriglia.
    ''' </summary>
    Private Sub Indirizzo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Indirizzo.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cap.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Provincia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Provincia.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Comune_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comune.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Stato is a combo box, so typing reaches this handler and picking an item reaches
    ''' Stato_SelectedIndexChanged.
    ''' </summary>
    Private Sub Stato_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Stato.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' ZonaDestinazione is a combo box as well, so typing and picking both call AggiornaGriglia.
    ''' </summary>
    Private Sub ZonaDestinazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ZonaDestinazione.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Picking a list item changes the text without a key press, so this handler covers that case.
    ''' </summary>
    Private Sub Stato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Picking a zone from the list calls AggiornaGriglia, as typing does.
    ''' </summary>
    Private Sub ZonaDestinazione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' PartitaIva filter: any key release except Tab calls AggiornaGriglia.
    ''' </summary>
    Private Sub PartitaIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartitaIva.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub CodiceIdentificativoFE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceIdentificativoFE.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub PEC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PEC.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Recapiti_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Recapiti.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Email_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Email.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Web_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Web.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Campo1 and Campo2 react to typing and to item selection here, but this file gives them no
    ''' focus-time refill of their lists.
    ''' </summary>
    Private Sub Campo1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Picking a Campo1 item calls AggiornaGriglia.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Campo3 to Campo9 each pair a KeyUp handler with a SelectedIndexChanged handler, so both
    ''' typing and picking call AggiornaGriglia.
    ''' </summary>
    Private Sub Campo3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Picking an item from the list that Campo3's focus handler filled calls AggiornaGriglia.
    ''' </summary>
    Private Sub Campo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo5.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo6_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo6.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo7_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo7.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo8.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    Private Sub Campo8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Campo9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo9.KeyUp
        If e.KeyCode <> Keys.Tab Then AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Picking a Campo9 item calls AggiornaGriglia.
    ''' </summary>
    Private Sub Campo9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Both search-mode options are written, not just the one clicked, so the stored pair always
    ''' matches what the form shows after the click. CercaInQualunqueParte_MouseUp writes the same
    ''' two keys in the reverse order.
    ''' </summary>
    Private Sub CercaIniziali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Same pair of writes as CercaIniziali_MouseUp, so either click leaves both keys in step with
    ''' the form.
    ''' </summary>
    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp
        ScriviVarInteger("F_ElencoAnagrafiche_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Empties every text filter, including Agente. Tipologia, the Visualizza check boxes and the
    ''' search-mode options are not touched. Setting Text from code raises no KeyUp, so the explicit
    ''' AggiornaGriglia call at the end is what makes the result follow the cleared filters.
    ''' </summary>
    Private Sub ResetCampiRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampiRicerca.Click
        Codice.Text = ""
        RagioneSociale.Text = ""
        Nome.Text = ""
        Cognome.Text = ""
        Indirizzo.Text = ""
        ' Clears ZonaDestinazione's text, but its drop-down keeps the items loaded at its last
        ' focus until the next refill.
        ZonaDestinazione.Text = ""
        Cap.Text = ""
        Provincia.Text = ""
        Comune.Text = ""
        Stato.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        CodiceIdentificativoFE.Text = ""
        PEC.Text = ""
        Recapiti.Text = ""
        Email.Text = ""
        Web.Text = ""
        Campo1.Text = ""
        Campo2.Text = ""
        Campo3.Text = ""
        Campo4.Text = ""
        Campo5.Text = ""
        Campo6.Text = ""
        Campo7.Text = ""
        Campo8.Text = ""
        Campo9.Text = ""
        Agente.Text = ""
        ' A single call after every field is blank, so the result is based on the full set of
        ' empty filters.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Saves the chosen text, not the index, under "F_ElencoAnagrafiche_Tipologia" before calling
    ''' AggiornaGriglia. The saved value is therefore tied to the item's caption.
    ''' </summary>
    Private Sub Tipologia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipologia.SelectedIndexChanged
        ScriviVarString("F_ElencoAnagrafiche_Tipologia", Tipologia.Text)
        AggiornaGriglia()
    End Sub

End Class
