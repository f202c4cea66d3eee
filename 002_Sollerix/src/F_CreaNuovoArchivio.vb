''' <summary>
''' Builds a new archive folder with its database, optionally copying chosen data groups from an
''' archive that already exists, and then fills whatever was not copied with default sets.
''' CreaArchivio_Click drives the whole path: it validates the name and the import options, creates
''' the folders, the ini file and dbms.mdb, and runs the Inserisci... copy methods against the new
''' file. After that it calls InserisciParametriDefaultArchivio once per data set, updates the
''' database and closes the form. CaricaArchivi fills the source list from the archives folder held
''' by F_SelezioneDatabase, and that form is also told about the new archive once it is created.
''' </summary>
Public Class F_CreaNuovoArchivio
    Private Sub F_CreaNuovoArchivio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposes the form as it closes, so the next opening goes through Load again and starts
        ' from freshly loaded controls.
        Me.Dispose()
    End Sub

    Private Sub F_CreaNuovoArchivio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The icon is replaced only when the shared flag says one has been set; otherwise the
        ' designer icon stays.
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        ' Centres the form vertically on the primary screen's working area, then lifts it 50
        ' pixels; e.g. a working height of 1040 and a form height of 400 give 520 - 200 - 50 =
        ' 270.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2 - 50

        ' Controls are enabled explicitly because CreaArchivio_Click disables them while it works.
        CreaArchivio.Enabled = True
        Annulla.Enabled = True

        ImportaDatiDaArchivioEsistente.Enabled = True

        ' CaricaArchivi clears Text, so the prompt is written afterwards, at the next step, to
        ' show it in the box.
        Call CaricaArchivi()

        ListaArchiviOpzioniCreazioneNuovoArchivio.Text = "Selezionare database..."
    End Sub

    Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
        Me.Close()
    End Sub

    Private Sub CreaArchivio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaArchivio.Click
        ' Errors from here on stop the method: the controls are enabled again, the error is shown
        ' and the form stays open.
        On Error GoTo ErroreCreazioneArchivio
        ' A blank or all-space name stops here, before anything is written to disk.
        If Trim(NomeArchivio.Text) = "" Then
            MsgBox("Attenzione, inserire il nome del database!", MsgBoxStyle.Critical)
            NomeArchivio.Focus()
            Return
        End If

        ' The trimmed name is written back so every path built below uses the name without outer
        ' spaces.
        NomeArchivio.Text = Trim(NomeArchivio.Text)


        ' The existence check runs before any folder is created; when it returns True the method
        ' leaves without changing anything.
        If F_SelezioneDatabase.ArchivioEsistente(NomeArchivio.Text) = True Then
            MsgBox("Attenzione, già esiste un database con questo nome!", MsgBoxStyle.Critical)
            Return
        End If

        ' A real source archive (neither blank nor the prompt) with none of the four import boxes
        ' ticked is refused; e.g. choosing "Ditta" and ticking nothing shows the message and
        ' returns.
        If Trim(ListaArchiviOpzioniCreazioneNuovoArchivio.Text) <> "" And Trim(ListaArchiviOpzioniCreazioneNuovoArchivio.Text) <> "Selezionare database..." And _
            ImportaAnagrafiche.Checked = False And _
            ImportaArticoli.Checked = False And _
            ImportaConfigurazioni.Checked = False And _
            ImportaImmagini.Checked = False Then

            MsgBox("Attenzione, selezionare i dati da importare dal database """ & Trim(ListaArchiviOpzioniCreazioneNuovoArchivio.Text) & """!", MsgBoxStyle.Critical)

            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The shared variable is cleared before the CreaDatabase calls below run.
        g_VersioneDatabasePrimaDellAggiornamento = ""

        ' Both buttons and the import options stay disabled for the whole run so the user cannot
        ' start a second creation; the error handler turns them back on.
        CreaArchivio.Enabled = False
        Annulla.Enabled = False

        ImportaDatiDaArchivioEsistente.Enabled = False
        GroupBoxOpzioniCreazioneNuovoArchivio.Enabled = False

        ' Repaints the form now so the disabled controls show before the long blocking steps
        ' begin.
        Me.Refresh()

        Me.Cursor = Cursors.WaitCursor

        ' Paths are built by plain concatenation, e.g. folder "C:\Archivi" and name "Ditta2" give
        ' "C:\Archivi\Ditta2" and then "C:\Archivi\Ditta2\Allegati".
        IO.Directory.CreateDirectory(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text)
        IO.Directory.CreateDirectory(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\Allegati")

        ' Three starting keys go into Configurazioni.ini in the new folder: default warehouse code
        ' "01", its name "Magazzino 01", and "Amministratore" under the UtenteAvvio section.
        ScriviSuIni(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "01", False)
        ScriviSuIni(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "Magazzino 01", False)
        ScriviSuIni(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "Amministratore", False)

        ' dbms.mdb must exist before the import and default steps below, because each of them
        ' opens this file as its destination.
        F_CreazioneAggiornamentoDB.CreaDatabase(F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text, "dbms.mdb", "Creazione", False)

        ImpostaIconaDatabase(F_SelezioneDatabase.CartellaArchivi.Text, NomeArchivio.Text)

        ' These flags start False and record which groups were copied; the default steps further
        ' down read them to skip data that was already imported.
        Dim RubricaClientiFornitori As Boolean
        Dim Articoli As Boolean
        Dim HaImportatoConfigurazioni As Boolean

        Dim HaImportatoImmagini As Boolean
        ' Copying happens only when the checkbox is ticked, a real source is chosen and at least
        ' one group is ticked; the source is always that archive's own dbms.mdb.
        If ImportaDatiDaArchivioEsistente.Checked = True Then
            If ListaArchiviOpzioniCreazioneNuovoArchivio.Text <> "" And Trim(ListaArchiviOpzioniCreazioneNuovoArchivio.Text) <> "Selezionare database..." And (ImportaAnagrafiche.Checked = True Or ImportaArticoli.Checked = True Or ImportaConfigurazioni.Checked = True Or ImportaImmagini.Checked = True) Then

                ' The configuration group copies the configuration, user and company logo tables,
                ' and it also suppresses the default Configurazioni set inserted later.
                If ImportaConfigurazioni.Checked = True Then
                    HaImportatoConfigurazioni = True
                    InserisciConfigurazioniInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                End If

                If ImportaImmagini.Checked = True Then
                    HaImportatoImmagini = True
                    InserisciImmaginiInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                End If

                ' Contacts are copied together with their destination rows.
                If ImportaAnagrafiche.Checked = True Then
                    RubricaClientiFornitori = True
                    InserisciAnagraficheInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    InserisciDestinazioniAnagraficheInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                End If

                ' The articles group copies eight tables: articles, bill of materials, VAT, units,
                ' warehouses, warehouse-article rows, barcodes and PA codes. Because of this, the
                ' UM, Aliquote and Magazzini defaults are skipped further down.
                If ImportaArticoli.Checked = True Then
                    Articoli = True
                    Call InserisciArticoliInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciDistintaBase(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciTabellaIVAInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciTabellaUMInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciTabellaMagazziniInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciMagazziniArticoliInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciCodiciAggiuntiviArticoliInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                    Call InserisciCodiciFatturaPAArticoliInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                End If


                ' Supplier codes of article records are copied only when both the contacts and the
                ' articles groups were ticked.
                If ImportaAnagrafiche.Checked = True And ImportaArticoli.Checked = True Then
                    Call InserisciCodiciFornitoriSchedeArticoliInArchivio(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.ListaArchiviOpzioniCreazioneNuovoArchivio.Text & "\dbms.mdb", F_SelezioneDatabase.CartellaArchivi.Text & "\" & NomeArchivio.Text & "\dbms.mdb")
                End If
            End If
        End If

        ' F_SelezioneDatabase is called, and its selection is then set to the new name, before the
        ' default sets are written.
        Call F_SelezioneDatabase.CaricaDatabaseAccess()
        F_SelezioneDatabase.DatabaseAccessSelezionato.Text = NomeArchivio.Text

        If HaImportatoConfigurazioni = False Then
            'non ha importato le configurazioni quindi si devono inserire quelle di default.
            Call InserisciParametriDefaultArchivio("Configurazioni", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)
        End If

        ' Each default call targets the new dbms.mdb with "Temporanea" and the state of
        ' ImportaConfigurazioni. The sets here and at Documenti, Variabili, Pagamenti,
        ' ConfigurazioniMF, TipologieDiarioPresenze and ConfigurazioniStampaEtichette run on every
        ' creation.
        Call InserisciParametriDefaultArchivio("DicitureDocumenti", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        Call InserisciParametriDefaultArchivio("Conti", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        If Articoli = False Then
            'non ha importato gli articoli allora si devono inserire quelle di default

            Call InserisciParametriDefaultArchivio("UM", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)


        End If

        Call InserisciParametriDefaultArchivio("Documenti", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        Call InserisciParametriDefaultArchivio("Variabili", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        ' Default VAT rates are skipped when articles were imported, since the articles group has
        ' already copied TabellaIva.
        If Articoli = False Then Call InserisciParametriDefaultArchivio("Aliquote", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        ' Payment defaults are written whether or not anything was imported.
        Call InserisciParametriDefaultArchivio("Pagamenti", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        'SE NON ABBIAMO IMPORTATO GLI ARTICOLI QUINDI NON ABBIAMO IMPORTATO NEMMENO I MAGAZZINI.
        'ALLORA DOBBIAMO INSERIRE IL MAGAZZINO DI DEFAULT.
        If Articoli = False Then Call InserisciParametriDefaultArchivio("Magazzini", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        Call InserisciParametriDefaultArchivio("ConfigurazioniMF", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        Call InserisciParametriDefaultArchivio("TipologieDiarioPresenze", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        Call InserisciParametriDefaultArchivio("ConfigurazioniStampaEtichette", F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text & "\dbms.mdb", "Temporanea", ImportaConfigurazioni.Checked)

        ' The default rows leave fields empty that only the update fills (LogoFull, which every
        ' print compares with 0), so the new archive is updated once.
        F_CreazioneAggiornamentoDB.CreaDatabase(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text, "dbms.mdb", "Aggiornamento", False)

        'resetto la versione database in modo da eseguire l'aggiornamento al prossimo avvio
        Call ResettaVersioneDB(F_SelezioneDatabase.CartellaArchivi.Text & "\" & Me.NomeArchivio.Text)

        ' The log line is written only when every earlier step succeeded.
        ScriviLogGenericoSuTXT(Now() & " - Creazione nuovo DBA """ & Me.NomeArchivio.Text & """")

        ' On success the form closes; the Exit Sub keeps execution from falling into the error
        ' handler below.
        Me.Cursor = Cursors.Default
        Me.Close()
        On Error GoTo 0
        Exit Sub

' Restores the cursor and controls, and the group box follows the checkbox as in its
' CheckedChanged handler. Folders, the ini file and database rows created before the error are
' left in place by this handler.
ErroreCreazioneArchivio:
        Me.Cursor = Cursors.Default
        CreaArchivio.Enabled = True
        Annulla.Enabled = True
        ImportaDatiDaArchivioEsistente.Enabled = True
        GroupBoxOpzioniCreazioneNuovoArchivio.Enabled = ImportaDatiDaArchivioEsistente.Checked
        MsgBox("Attenzione, errore durante la creazione del database: " & Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Copies three tables, configurations, users and company logo, each with its own connection.
    ''' The INSERT reads the source file through the IN clause while the connection is opened on the
    ''' destination. Each statement commits separately, so if a later table fails the earlier ones
    ''' stay copied and the error reaches the caller's handler.
    ''' </summary>
    Sub InserisciConfigurazioniInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQL As String = "INSERT INTO TabellaConfigurazioni SELECT * From TabellaConfigurazioni IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        ' Only the destination file is opened; the source is named only inside the SQL text.
        Dim cnnOLEDb As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDb As New OleDb.OleDbCommand(StringaComandoSQL, cnnOLEDb)
        ' Open sits before Try, so a failed Open throws without reaching Finally, and there is no
        ' open connection to close in that case.
        cnnOLEDb.Open()
        Try
            cmdOLEDb.ExecuteNonQuery()
        Finally
            cnnOLEDb.Close()
        End Try

        ' Users are copied with the same pattern on a fresh connection.
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaUtenti SELECT * From TabellaUtenti IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try

        ' The company logo table is copied last, again on its own connection.
        Dim StringaComandoSQLLogo As String = "INSERT INTO TabellaLogoAzienda SELECT * From TabellaLogoAzienda IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbLogo As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbLogo As New OleDb.OleDbCommand(StringaComandoSQLLogo, cnnOLEDbLogo)
        cnnOLEDbLogo.Open()
        Try
            cmdOLEDbLogo.ExecuteNonQuery()
        Finally
            cnnOLEDbLogo.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the images table from the source file into the new one in a single statement.
    ''' </summary>
    Sub InserisciImmaginiInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaImmagini SELECT * From TabellaImmagini IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the contacts table; the caller pairs this with the destinations copy.
    ''' </summary>
    Sub InserisciAnagraficheInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaAnagrafiche SELECT * From TabellaAnagrafiche IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies contact destination rows; the caller runs it right after the contacts copy.
    ''' </summary>
    Sub InserisciDestinazioniAnagraficheInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaDestinazioniAnagrafica SELECT * From TabellaDestinazioniAnagrafica IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the VAT table; its presence is why the caller skips the Aliquote defaults.
    ''' </summary>
    Sub InserisciTabellaIVAInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaIva SELECT * From TabellaIva IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies units of measure; the caller then skips the UM defaults.
    ''' </summary>
    Sub InserisciTabellaUMInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaUM SELECT * From TabellaUM IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the bill of materials table, part of the articles group.
    ''' </summary>
    Sub InserisciDistintaBase(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaDistintaBase SELECT * From TabellaDistintaBase IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the articles table and then, on the same open connection, clears quantities and
    ''' ordered amounts. For example, a source article with Qta 12 arrives with Qta Null, so the new
    ''' archive carries the article data but none of its stock or order figures.
    ''' </summary>
    Sub InserisciArticoliInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim ComandoOLEDb As New OleDb.OleDbCommand
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaArticoli SELECT * From TabellaArticoli IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()


            'Aggiornamento lista Articoli
            g_Comando = "UPDATE TabellaArticoli SET "
            g_Comando = g_Comando & "Qta = null, "
            g_Comando = g_Comando & "OrdinatiPerCliente = null, "
            g_Comando = g_Comando & "OrdinatiAFornitore = null "
            ' Only rows with Indice greater than 0 are cleared; other rows keep their copied
            ' values.
            g_Comando = g_Comando & "WHERE Indice > 0 "
            ComandoOLEDb.CommandText = g_Comando
            ComandoOLEDb.Connection = cnnOLEDbt
            ComandoOLEDb.ExecuteNonQuery()
            ComandoOLEDb.Dispose()

        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the warehouse-article rows and then sets their Qta to Null, so per-warehouse stock
    ''' starts empty, matching the clearing done on the articles.
    ''' </summary>
    Sub InserisciMagazziniArticoliInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim ComandoOLEDb As New OleDb.OleDbCommand

        Dim StringaComandoSQLt As String = "INSERT INTO TabellaMagazziniAssociataArticoli SELECT * From TabellaMagazziniAssociataArticoli IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()


            'Azzeramento quantità magazzini articoli
            g_Comando = "UPDATE TabellaMagazziniAssociataArticoli SET "
            g_Comando = g_Comando & "Qta = Null "
            g_Comando = g_Comando & "WHERE Indice > 0 "
            ComandoOLEDb.CommandText = g_Comando
            ComandoOLEDb.Connection = cnnOLEDbt
            ComandoOLEDb.ExecuteNonQuery()
            ComandoOLEDb.Dispose()

        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the warehouses table; the caller then skips the default Magazzini set.
    ''' </summary>
    Sub InserisciTabellaMagazziniInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaMagazzini SELECT * From TabellaMagazzini IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies supplier codes of article records; the caller runs it only when contacts and articles
    ''' are both imported.
    ''' </summary>
    Sub InserisciCodiciFornitoriSchedeArticoliInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim ComandoOLEDb As New OleDb.OleDbCommand
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaFornitoriArticoli SELECT * From TabellaFornitoriArticoli IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the barcodes table, part of the articles group.
    ''' </summary>
    Sub InserisciCodiciAggiuntiviArticoliInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim ComandoOLEDb As New OleDb.OleDbCommand
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaCodiciABarre SELECT * From TabellaCodiciABarre IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the PA codes table, the last step of the articles group.
    ''' </summary>
    Sub InserisciCodiciFatturaPAArticoliInArchivio(ByVal ArchivioOrigine As String, ByVal ArchivioDestinazione As String)
        Dim ComandoOLEDb As New OleDb.OleDbCommand
        Dim StringaComandoSQLt As String = "INSERT INTO TabellaCodiciFatturaPA SELECT * From TabellaCodiciFatturaPA IN '' [MS Access;PWD=PASSWORD_PLACEHOLDER;DATABASE=" & ArchivioOrigine & "]"
        Dim cnnOLEDbt As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ArchivioDestinazione & ";Jet OLEDB:Database Password=PASSWORD_PLACEHOLDER")
        Dim cmdOLEDbt As New OleDb.OleDbCommand(StringaComandoSQLt, cnnOLEDbt)
        cnnOLEDbt.Open()
        Try
            cmdOLEDbt.ExecuteNonQuery()
        Finally
            cnnOLEDbt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the source list with the prompt, a blank entry and the name of every subfolder of the
    ''' archives folder. Any subfolder is listed, whether or not it holds a dbms.mdb. Errors while
    ''' reading the folder are skipped rather than shown, so the list can end up holding only the
    ''' two fixed entries.
    ''' </summary>
    Sub CaricaArchivi()
        On Error Resume Next
        ListaArchiviOpzioniCreazioneNuovoArchivio.Text = ""
        ListaArchiviOpzioniCreazioneNuovoArchivio.Items.Clear()

        ' This text must match the literal tested in CreaArchivio_Click, which treats it, like the
        ' blank entry, as no source chosen.
        ListaArchiviOpzioniCreazioneNuovoArchivio.Items.Add("Selezionare database...")
        ListaArchiviOpzioniCreazioneNuovoArchivio.Items.Add("")

        Dim dd As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(F_SelezioneDatabase.CartellaArchivi.Text)
        Dim dC() As System.IO.DirectoryInfo = dd.GetDirectories


        For Each Dir As System.IO.DirectoryInfo In dC
            Dim LV As New ListViewItem(Dir.Name, 0)
            ' The folder name is listed whole, e.g. a folder "Ditta.2" is listed as "Ditta.2".
            ListaArchiviOpzioniCreazioneNuovoArchivio.Items.Add(Dir.Name)
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Pressing Enter in the name box runs the same click handler, so every check in it also
    ''' applies here.
    ''' </summary>
    Private Sub NomeArchivio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NomeArchivio.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            CreaArchivio_Click("", AcceptButton)
        End If
    End Sub

    Private Sub ImportaDatiDaArchivioEsistente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDatiDaArchivioEsistente.CheckedChanged
        ' The import options can be used only while the checkbox is ticked; the error handler in
        ' CreaArchivio_Click applies the same rule.
        GroupBoxOpzioniCreazioneNuovoArchivio.Enabled = ImportaDatiDaArchivioEsistente.Checked

    End Sub
End Class
