Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

#Region " ___ Stampa Etichetta: Produzione ___ "

    ''' <summary>
    ''' The saved keys include the caller name, so both settings must be written before the caller
    ''' reference is cleared. Load reads the same keys, which gives each computer and each calling
    ''' screen its own printer and layout.
    ''' </summary>
    Private Sub F_StampaEtichette_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Porto la selezione della stampante e dell'etichetta in memoria
        ScriviVarString(My.Computer.Name & "_" & g_ChiChiamaStampaEtichetteNEW & "_Stampante", Stampante.Text)
        ScriviVarString(My.Computer.Name & "_" & g_ChiChiamaStampaEtichetteNEW & "_NomeEtichetta", NomeEtichetta.Text)

        'Metto svuoto il riferimento chi chiama
        g_ChiChiamaStampaEtichetteNEW = ""

    End Sub

#End Region

#Region " ___ Tastiera ___ "
    ''' <summary>
    ''' Load sets KeyPreview to False, so this handler only gets keys that reach the form itself,
    ''' not keys typed into a grid cell.
    ''' </summary>
    Private Sub F_StampaEtichette_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim IndiceColonna As Integer

        ' With no current cell there is no column to check. Backspace (8) and Ctrl+C (3) also
        ' leave the cell unmarked as modified.
        If Me.GrigliaEtichette.CurrentCell Is Nothing Then Exit Sub

        'Se premo backspace o Ctrl+C allora esco
        If e.KeyChar = ChrW(8) Or e.KeyChar = ChrW(3) Then Exit Sub

        'Ricalcolo l'indice della colonna corrente
        IndiceColonna = Me.GrigliaEtichette.CurrentCell.ColumnIndex

        'Nella colonna 0 non considero il tasto enter
        If IndiceColonna = 0 Then
            ' Enter is swallowed only in column 0. The key still marks the cell as modified below.
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
                e.Handled = True
            End If
        End If

        'Dico che ho modificato una casella
        CellaModificata = True


    End Sub

#End Region '  

    Private Sub F_StampaEtichette_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyToolTip As ToolTip

        'Creo l'icona del programma
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Stampa Etichette"

        ' Visualizzo la società aperta
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                ' An Access database shows its file name without the extension, for example
                ' Demo.mdb becomes "Demo". Other database types leave the title unchanged.
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        ' Imposto il tooltip del bottone di configurazione
        MyToolTip = New ToolTip()
        MyToolTip.SetToolTip(ApriConfigurazioneEtichette, "Apri la configurazione etichette ...")

        'Attivo il bottone 
        If g_ChiChiamaStampaEtichetteNEW <> "" Then
            ' Importing needs to know which screen opened the window, so with no caller there is
            ' nothing to import.
            ImportaDati.Enabled = True
        Else
            ImportaDati.Enabled = False
        End If


        'Ci metto il font Arial a tutte le colonne della griglia perchè veniva settato a piacere quello del systema! E venivano rimpicciolite! quindi è imp
        Me.GrigliaEtichette.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaEtichette.DefaultCellStyle.ForeColor = Color.Black
        Me.Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.Griglia.DefaultCellStyle.ForeColor = Color.Black

        'Rinomino alcune caselle tecniche dipendenti dall'oggetto che sto stampando
        Select Case g_ChiChiamaStampaEtichetteNEW
            ' Item screens can print a barcode or QR code, while contact screens can print only a
            ' QR code. Document callers keep the default texts.
            Case "F_SchedaArticolo"
                ImportaDati.Text = "Importa dati Articolo"
                TextBox6.Text = "Barcode/QRCode"
            Case "F_Magazzino"
                ImportaDati.Text = "Importa Articoli"
                TextBox6.Text = "Barcode/QRCode"
            Case "F_SchedaAnagrafica"
                ImportaDati.Text = "Importa dati Anagrafica"
                TextBox6.Text = "QRCode"
            Case "F_ElencoAnagrafiche"
                ImportaDati.Text = "Importa Anagrafiche"
                TextBox6.Text = "QRCode"
        End Select

        'Carico nella combobox tutte le stampanti disponibili
        CaricaStampanti()

        'Carico nella combobox tutte le tipologie di etichette stampabili
        CaricaNomiEtichette()
        ' A list with one name or none counts as deleted, so the default layouts are recreated and
        ' the names are loaded again.
        DimensionaGriglia()

        'Se ho cancellato tutte le configurazioni allora me ne ricrea il set originario
        If Me.NomeEtichetta.Items.Count <= 1 Then
            'Cancello tutte e riimposto le configurazioni originarie
            FunzioniGenerali.CreaConfigurazioniEtichetteDefault()
            'Carico nella combobox tutte le tipologie di etichette stampabili
            CaricaNomiEtichette()
        End If

        'Se sto stampando etichette anagrafica nell aziona intestatario documento allora voglio importare il campo altro dell'anagrafica per esempio
        If g_ChiChiamaStampaEtichetteNEW = "Documento_StampaIntestatario" Then
            ' The stored label for the contact's "other" field is used. When it is empty, "Altro"
            ' is used instead.
            CampoAltroTMP = FunzioniGenerali.LeggiVarString("LabelCampoAltro_Anagrafica")
            ' Se non è impostato uso l'etichetta predefinita
            If CampoAltroTMP = "" Then CampoAltroTMP = "Altro"
        End If

        'Recupero l'ultima stampante e l'ultima etichetta scelte su questo computer
        Me.Stampante.Text = FunzioniGenerali.LeggiVarString(My.Computer.Name & "_" & g_ChiChiamaStampaEtichetteNEW & "_Stampante")
        ' This runs after both combos are filled so the saved names can match their items. With no
        ' caller the key has an empty middle part, for example PC1__NomeEtichetta.
        Me.NomeEtichetta.Text = FunzioniGenerali.LeggiVarString(My.Computer.Name & "_" & g_ChiChiamaStampaEtichetteNEW & "_NomeEtichetta")


        '_____________________
        CaricaComboCorrispondenzaCampi()


        'Aggiorno la grigia delle etichette con gli articoli o anagrafiche
        Select Case g_ChiChiamaStampaEtichetteNEW

            ' A caller not listed here leaves the grid without data.
            Case "F_Magazzino", "F_SchedaArticolo"
                'Carico nella griglia gli articoli
                AggiornaGrigliaArticoli()

            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche"
                'Carico nella griglia le anagrafiche
                AggiornaGrigliaAnagrafiche()

            Case "Documento_StampaRigheDocumento"
                'Carico nella griglia le righe del documento
                AggiornaGrigliaRigheDocumento()

            Case "Documento_StampaIntestatario"
                'Carico nella griglia l'intestatario del documento
                AggiornaGrigliaIntestatarioDocumento()

            Case "Documento_StampaDestinazione"
                'Carico nella griglia la destinazione del documento
                AggiornaGrigliaDestinazioneDocumento()

        End Select

        ' Runs after the grid is filled, so the default choices apply to the loaded data.
        CaricaSelezionePredefinitaTipologieCombo()
        Me.KeyPreview = False


    End Sub

End Class
