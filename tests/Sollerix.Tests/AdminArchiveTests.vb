' Tests of the archive administration jobs (S2-S11): upgrade, new archive, configuration, users,
' backup, compaction, archive maintenance, XML export, licence and SQL Server copy. Each makes a
' new archive with the program's own schema code (Archivio.Nuovo), then runs the program's code as
' its form or Accedi runs it.
Public Class AdminArchiveTests

    Private Shared Sub Esegui(Sql As String, ParamArray Valori() As Object)
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>The program's version, as F_SelezioneDatabase's Load sets it before any login.</summary>
    Private Shared Sub VersioneDelProgramma()
        If g_Versione = "" Then
            Sollerix.My.MyProject.Forms.F_SelezioneDatabase.Show()
            Application.DoEvents()
            Sollerix.My.MyProject.Forms.F_SelezioneDatabase.Hide()
        End If
    End Sub

    ''' <summary>
    ''' S4: an archive stamped with an older version and lacking a column is brought to the
    ''' current version at login (ControllaVersione, as Accedi calls it): the column is back, and an
    ''' invoice's VAT settlement entry is rebuilt.
    ''' </summary>
    <Fact>
    Public Sub ArchivioVecchioAggiornatoAllAccesso()
        VersioneDelProgramma()
        Dim Cartella As String = Archivio.Nuovo()
        g_DBPercorso = Path.GetDirectoryName(Cartella)
        g_DBNome = Path.GetFileName(Cartella)
        Esegui("DELETE FROM TabellaVersione")
        Esegui("INSERT INTO TabellaVersione (Versione) VALUES (?)", "5.0.0")
        Esegui("ALTER TABLE TabellaAnagrafiche DROP COLUMN Bic")
        Assert.ThrowsAny(Of Exception)(Function() Leggi("SELECT COUNT(Bic) FROM TabellaAnagrafiche"))
        ' A manual movement of 1,5 pieces; no payments yet, and a document paid by Ri.Ba. to the
        ' customer's bank whose destination has a name but no address.
        Esegui("INSERT INTO TabellaMovimentiArticoli (Codice, TipoMovimento, Carica) VALUES (?, 'Manuale', ?)", "A1", 1.5)
        Esegui("DELETE FROM TabellaPagamenti")
        Esegui("INSERT INTO TabellaDocumenti (IndiceAnagrafica, CodiceAnagrafica, RagioneSocialeDestinazione, BancaCliente, Banca, CodicePagamento, Pagamento) VALUES (1, ?, ?, 1, ?, '', ?)", "C0001", "Sede di Bologna", "Banca X", "Ri.Ba. 30 gg")
        ' A sales invoice of 100 with 22 of VAT, written as an older version wrote it: its entry in
        ' the VAT settlement register is rebuilt at login.
        Esegui("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleDocumento, TotaleIva) VALUES ('FA', 'Fattura', 1, '', ?, 'Rossi Mario Srl', 122, 22)", Now.Date)
        Dim Indice As Integer = CInt(Leggi("SELECT MAX(Indice) FROM TabellaDocumenti"))
        Esegui("INSERT INTO TabellaIvaDelDocumento (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Codice, Valore, Imponibile, Importo) VALUES (?, 'FA', 'Fattura', 1, '', ?, '22', 22, 100, 22)", Indice, Now.Date)

        Using Risposte As New RispostaAutomatica()
            Assert.True(ControllaVersione())
        End Using

        Assert.Equal(g_Versione, Leggi("SELECT Versione FROM TabellaVersione"))
        Assert.Equal(0, CInt(Leggi("SELECT COUNT(Bic) FROM TabellaAnagrafiche")))
        Assert.True(g_EseguitoAggiornamentoDatabase)
        Assert.Equal(1.5, CDbl(Leggi("SELECT Qta FROM TabellaMovimentiArticoli WHERE Codice = ?", "A1")))
        Assert.Equal(1, CInt(Leggi("SELECT COUNT(*) FROM TabellaDestinazioniAnagrafica WHERE RagioneSocialeDestinazione = ?", "Sede di Bologna")))
        Assert.Equal("1", Leggi("SELECT CodicePagamento FROM TabellaDocumenti WHERE RagioneSocialeDestinazione = ?", "Sede di Bologna"))
        Assert.Equal(22.0, CDbl(Leggi("SELECT IvaADebito FROM TabellaLiquidazioneIva WHERE IndiceDocumento = ? and Tipo = 'Vendita'", Indice)), 2)

        ' The local print archive stamped 9.9.8, older than the program too, is stamped again by
        ' the check Accedi runs next.
        Dim Dbl As New OleDb.OleDbCommand("UPDATE TabellaVersione SET Versione = '9.9.8'", ConnessioneDBLSollerix)
        ConnessioneDBLSollerix.Open()
        Dbl.ExecuteNonQuery()
        ConnessioneDBLSollerix.Close()
        ControllaVersioneDatabaseDBL()
        ConnessioneDBLSollerix.Open()
        Dbl.CommandText = "SELECT Versione FROM TabellaVersione"
        Assert.Equal(g_Versione, Dbl.ExecuteScalar())
        ConnessioneDBLSollerix.Close()
    End Sub

    ''' <summary>
    ''' S2: the maintenance menu's new archive. An archive "Sorgente" is made with its schema and
    ''' listed; then "Copia" is made from it with its customers copied (INSERT ... IN '').
    ''' </summary>
    <Fact>
    Public Sub NuovoArchivioConAnagraficheCopiate()
        Dim Selezione As F_SelezioneDatabase = Sollerix.My.MyProject.Forms.F_SelezioneDatabase
        Selezione.Show()
        Application.DoEvents()
        Dim Sorgente As String = "Sorgente" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim Copia As String = "Copia" & Guid.NewGuid().ToString("N").Substring(0, 6)

        Using Risposte As New RispostaAutomatica()
            Dim Crea As F_CreaNuovoArchivio = Sollerix.My.MyProject.Forms.F_CreaNuovoArchivio
            Crea.Show()
            Crea.NomeArchivio.Text = Sorgente
            Crea.CreaArchivio.PerformClick()
            Application.DoEvents()
            Assert.Empty(Risposte.Testi)
        End Using
        Dim FileSorgente As String = Path.Combine(Selezione.CartellaArchivi.Text, Sorgente, "dbms.mdb")
        Assert.True(File.Exists(FileSorgente))
        Assert.Contains(Sorgente, Selezione.DatabaseAccessSelezionato.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileSorgente)
            Connessione.Open()
            Dim Comando As New OleDb.OleDbCommand("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Cliente) VALUES (?, ?, 1)", Connessione)
            Comando.Parameters.AddWithValue("?", "C0001")
            Comando.Parameters.AddWithValue("?", "Rossi Srl")
            Comando.ExecuteNonQuery()
        End Using

        Using Risposte As New RispostaAutomatica()
            Dim Crea As F_CreaNuovoArchivio = Sollerix.My.MyProject.Forms.F_CreaNuovoArchivio
            Crea.Show()
            Crea.NomeArchivio.Text = Copia
            Crea.ImportaDatiDaArchivioEsistente.Checked = True
            Crea.ListaArchiviOpzioniCreazioneNuovoArchivio.Text = Sorgente
            Crea.ImportaAnagrafiche.Checked = True
            Crea.CreaArchivio.PerformClick()
            Application.DoEvents()
            Assert.Empty(Risposte.Testi)
        End Using
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Selezione.CartellaArchivi.Text, Copia, "dbms.mdb"))
            Connessione.Open()
            Dim Comando As New OleDb.OleDbCommand("SELECT RagioneSociale FROM TabellaAnagrafiche WHERE Codice = ?", Connessione)
            Comando.Parameters.AddWithValue("?", "C0001")
            Assert.Equal("Rossi Srl", Comando.ExecuteScalar())
            Comando = New OleDb.OleDbCommand("SELECT COUNT(*) FROM TabellaMagazzini", Connessione)
            Assert.True(CInt(Comando.ExecuteScalar()) > 0)
            ' Its letterhead setting, which every print compares with 0, is filled.
            Assert.Equal(0, CInt(New OleDb.OleDbCommand("SELECT LogoFull FROM TabellaConfigurazioni", Connessione).ExecuteScalar()))
        End Using
        Assert.Equal(Copia, Selezione.DatabaseAccessSelezionato.Text)
    End Sub

    ''' <summary>
    ''' S2: a name of spaces only is refused and nothing is written in the archives' folder; an
    ''' archive whose folder name holds a dot is listed whole and its customers are copied.
    ''' </summary>
    <Fact>
    Public Sub NuovoArchivioNomeDiSpaziESorgenteConPunto()
        Dim Sorgente As String = "Ditta." & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim Selezione As F_SelezioneDatabase = Sollerix.My.MyProject.Forms.F_SelezioneDatabase
        Selezione.Show()
        Application.DoEvents()
        Dim Crea As F_CreaNuovoArchivio = Sollerix.My.MyProject.Forms.F_CreaNuovoArchivio
        Using Risposte As New RispostaAutomatica()
            Crea.Show()
            Crea.NomeArchivio.Text = "   "
            Crea.CreaArchivio.PerformClick()
            Assert.False(File.Exists(Path.Combine(Selezione.CartellaArchivi.Text, "dbms.mdb")))
            Assert.Single(Risposte.Testi)
            Crea.NomeArchivio.Text = Sorgente
            Crea.CreaArchivio.PerformClick()
        End Using
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Selezione.CartellaArchivi.Text, Sorgente, "dbms.mdb"))
            Connessione.Open()
            Dim Comando As New OleDb.OleDbCommand("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Cliente) VALUES ('C0002', 'Verdi Snc', 1)", Connessione)
            Comando.ExecuteNonQuery()
        End Using

        Crea = Sollerix.My.MyProject.Forms.F_CreaNuovoArchivio
        Crea.Show()
        Crea.NomeArchivio.Text = "Copia" & Sorgente.Replace(".", "")
        Crea.ImportaDatiDaArchivioEsistente.Checked = True
        Crea.ListaArchiviOpzioniCreazioneNuovoArchivio.Text = Sorgente
        Crea.ImportaAnagrafiche.Checked = True
        Using Risposte As New RispostaAutomatica()
            Crea.CreaArchivio.PerformClick()
            Assert.Empty(Risposte.Testi)
        End Using
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Selezione.CartellaArchivi.Text, "Copia" & Sorgente.Replace(".", ""), "dbms.mdb"))
            Connessione.Open()
            Assert.Equal("Verdi Snc", New OleDb.OleDbCommand("SELECT RagioneSociale FROM TabellaAnagrafiche WHERE Codice = 'C0002'", Connessione).ExecuteScalar())
        End Using
    End Sub

    ''' <summary>
    ''' S6: Opzioni, Configurazioni. The company header, the price decimals and the withholding
    ''' rate are saved to TabellaConfigurazioni row 1 and shown again when the form is reopened;
    ''' with a logo the save also restarts the main window's image loader and goes on to the end.
    ''' Every tab is readable, and the Enasarco table lists a year typed in the boxes over its columns.
    ''' </summary>
    <Fact>
    Public Sub ConfigurazioniSalvateERilette()
        Archivio.Nuovo()
        Dim Configurazioni As F_Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
        Configurazioni.Show()
        Application.DoEvents()
        Configurazioni.RagioneSociale.Text = "Rossi Srl"
        Configurazioni.Indirizzo.Text = "Via Roma 1"
        Configurazioni.Cap.Text = "40100"
        Configurazioni.Comune.Text = "Bologna"
        Configurazioni.Provincia.Text = "BO"
        Configurazioni.PIva.Text = "01234567890"
        Configurazioni.DecimaliPrezzo.Text = "3"
        Configurazioni.RitenutaAccontoProposta.Text = "20"
        Configurazioni.LogoAzienda.Image = New Bitmap(20, 10)
        ' The mail client and the pension fund picked from their lists.
        Configurazioni.ClientDiPostaPredefinito.SelectedIndex = Configurazioni.ClientDiPostaPredefinito.FindStringExact("Mozilla Thunderbird")
        Configurazioni.TipoCassaFatturaPA.SelectedIndex = Configurazioni.TipoCassaFatturaPA.FindStringExact("TC02")
        Using Risposte As New RispostaAutomatica()
            Configurazioni.SalvaConfigurazione.PerformClick()
            Application.DoEvents()
            Assert.Empty(Risposte.Testi)
        End Using
        Assert.Equal("Rossi Srl", Leggi("SELECT RagioneSociale FROM TabellaConfigurazioni WHERE Indice = 1"))
        Assert.Equal(3, CInt(Leggi("SELECT DecimaliPrezzo FROM TabellaConfigurazioni WHERE Indice = 1")))
        Assert.Equal(20.0, CDbl(Leggi("SELECT RitenutaAccontoProposta FROM TabellaConfigurazioni WHERE Indice = 1")))
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            Configurazioni.Close()
            Application.DoEvents()
        End Using

        Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
        Configurazioni.Show()
        Application.DoEvents()
        Assert.Equal("Rossi Srl", Configurazioni.RagioneSociale.Text)
        Assert.Equal("Via Roma 1", Configurazioni.Indirizzo.Text)
        Assert.Equal("Bologna", Configurazioni.Comune.Text)
        Assert.Equal("3", Configurazioni.DecimaliPrezzo.Text)
        Assert.Equal(20.0, ConvertiInNumero(Configurazioni.RitenutaAccontoProposta.Text))
        Assert.Equal("Mozilla Thunderbird", Configurazioni.ClientDiPostaPredefinito.Text)
        Assert.Equal("TC02", Configurazioni.TipoCassaFatturaPA.Text)

        ' Each tab shows its buttons and tick boxes with a caption and no text over another.
        Dim Difetti As New List(Of String)
        For Each Pagina As TabPage In Configurazioni.TabControl1.TabPages
            Configurazioni.TabControl1.SelectedTab = Pagina
            Configurazioni.CaricaEsempiFont()
            For Each Interne In Pagina.Controls.OfType(Of TabControl)()
                For Each Interna As TabPage In Interne.TabPages
                    Interne.SelectedTab = Interna
                    ControllaDisposizione(Interna, Difetti)
                Next
            Next
            ControllaDisposizione(Pagina, Difetti)
        Next
        Assert.Empty(Difetti)
        ' A year of the Enasarco table, typed in the boxes over the grid's columns, is listed there.
        Configurazioni.TabControl1.SelectedTab = Configurazioni.TabPage5
        Configurazioni.TabControl2.SelectedTab = Configurazioni.TabPage4
        Configurazioni.AbilitaGestioneEnasarco.Checked = True
        Configurazioni.ResetCampiEnasarco.PerformClick()
        Configurazioni.AnnoEnasarco.Text = "2024"
        Configurazioni.EnasarcoProposto.Text = "8,5"
        Configurazioni.PercentualeCalcoloEnasarcoProposto.Text = "50"
        Configurazioni.MassimaleEnasarco.Text = "40000"
        Configurazioni.InserisciEnasarco.PerformClick()
        Dim Griglia = Configurazioni.GrigliaEnasarco
        Assert.Equal(8.5, CDbl(Leggi("SELECT EnasarcoProposto FROM TabellaMassimaliEnasarco WHERE AnnoEnasarco = ?", 2024)))
        Assert.Contains("8,5", Griglia.Rows.Cast(Of DataGridViewRow)().Select(Function(Riga) CStr(Riga.Cells("EnasarcoProposto").FormattedValue)))
        Assert.InRange(Griglia.Left + Griglia.GetColumnDisplayRectangle(Griglia.Columns("MassimaleEnasarco").Index, False).X - Configurazioni.MassimaleEnasarco.Left, -3, 3)
        Configurazioni.Close()
    End Sub

    ''' <summary>
    ''' S6: the logo and the footer image chosen in F_Configurazioni are stored byte for byte by the
    ''' save, also when an earlier save left their temporary files behind.
    ''' </summary>
    <Fact>
    Public Sub ImmaginiSalvateIntere()
        Dim Cartella As String = Archivio.Nuovo()
        Dim Immagine As String = Path.Combine(Cartella, "Piede.png")
        Using Disegno As New Bitmap(40, 10)
            Disegno.Save(Immagine, Drawing.Imaging.ImageFormat.Png)
        End Using
        Directory.CreateDirectory(g_CartellaCondivisa)
        File.WriteAllText(Path.Combine(g_CartellaCondivisa, "immagineTMP.bmp"), "")
        File.WriteAllText(Path.Combine(g_CartellaCondivisa, "immagineTMP2.bmp"), "")
        Dim Configurazioni As F_Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
        Configurazioni.Show()
        Application.DoEvents()
        Configurazioni.LogoStandard.Checked = True
        Configurazioni.PercorsoImmagine.Text = Immagine
        Configurazioni.PercorsoImmagineFinePagina.Text = Immagine
        ' The save button's image steps, without the company data its checks ask for.
        Configurazioni.SalvaImmagine()
        Configurazioni.SalvaImmagineFinePaginaDocumenti()
        Assert.Equal(File.ReadAllBytes(Immagine), CType(Leggi("SELECT LogoAzienda FROM TabellaLogoAzienda"), Byte()))
        Assert.Equal(File.ReadAllBytes(Immagine), CType(Leggi("SELECT ImmagineFinePaginaDocumenti FROM TabellaImmagineFinePaginaDocumenti"), Byte()))
        Configurazioni.Close()
    End Sub

    ''' <summary>
    ''' The buttons and tick boxes shown in a frame with no caption or their control's name
    ''' (Button2), and the controls shown over one another.
    ''' </summary>
    Private Shared Sub ControllaDisposizione(Contenitore As Control, Difetti As List(Of String))
        Dim Visti = Contenitore.Controls.Cast(Of Control)().Where(Function(c) c.Visible AndAlso Not TypeOf c Is PictureBox AndAlso Not (TypeOf c Is Label AndAlso c.Text = "")).ToList()
        For Each Controllo In Visti
            If TypeOf Controllo Is ButtonBase AndAlso (Controllo.Text = "" OrElse (Char.IsDigit(Controllo.Name.Last()) AndAlso Controllo.Text.Replace(" ", "").ToLower() = Controllo.Name.ToLower())) Then Difetti.Add(Controllo.Name)
            Difetti.AddRange(From Altro In Visti Where String.CompareOrdinal(Controllo.Name, Altro.Name) < 0 AndAlso Controllo.Bounds.IntersectsWith(Altro.Bounds) Select Controllo.Name & " / " & Altro.Name)
            ControllaDisposizione(Controllo, Difetti)
        Next
    End Sub

    ''' <summary>
    ''' S5: a user "Mario" with a password and no stock permission is made in F_Configurazioni, whose
    ''' list loads him with a click and deletes a second user by its picture; in F_SelezioneUtente a
    ''' wrong password is refused, the right one logs in, and the main window
    ''' disables the stock menu (SettaPermessiUtente) while documents stay enabled.
    ''' </summary>
    <Fact>
    Public Sub UtenteConPasswordEPermessi()
        VersioneDelProgramma()
        Dim Cartella As String = Archivio.Nuovo()
        DBPath = g_DBNome
        Dim Configurazioni As F_Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
        Configurazioni.Show()
        Configurazioni.TabControl1.SelectedTab = Configurazioni.TabUtenti
        Application.DoEvents()
        Configurazioni.NomeUtente.Text = "Mario"
        Configurazioni.PasswordUtente.Text = "abcd"
        Configurazioni.ConfermaPasswordUtente.Text = "abcd"
        Configurazioni.Attivo.Checked = True
        Configurazioni.PermessiDocumenti.Checked = True
        Configurazioni.PermessiMagazzino.Checked = False
        Using Risposte As New RispostaAutomatica()
            Configurazioni.InserisciUtente.PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal("abcd", Leggi("SELECT PasswordUtente FROM TabellaUtenti WHERE NomeUtente = ?", "Mario"))
        ' The users list shows the new user ticked as active; a click on it loads it, and it stays loaded.
        Dim Mario = Configurazioni.GrigliaUtenti.Rows.Cast(Of DataGridViewRow)().Single(Function(R) CStr(R.Cells("NomeUtente").Value) = "Mario")
        Assert.Equal(Of Object)(True, Mario.Cells("Attivo").FormattedValue)
        For Attesa = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        Configurazioni.GrigliaUtenti.Focus()
        Configurazioni.GrigliaUtenti.CurrentCell = Mario.Cells(1)
        For Attesa = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        Assert.Equal("Mario", Configurazioni.NomeUtente.Text)
        ' A second user goes with a click on its row's delete picture (Mono holds the button while the
        ' press makes the cell current); the list keeps the first one.
        Configurazioni.NuovoUtente.PerformClick()
        Configurazioni.NomeUtente.Text = "Luca"
        Using Risposte As New RispostaAutomatica()
            Configurazioni.InserisciUtente.PerformClick()
            Application.DoEvents()
            Premi(Configurazioni.GrigliaUtenti, Configurazioni.GrigliaUtenti.Rows.Cast(Of DataGridViewRow)().Single(Function(R) CStr(R.Cells("NomeUtente").Value) = "Luca").Index, 4)
        End Using
        Assert.Equal({"Mario"}, Configurazioni.GrigliaUtenti.Rows.Cast(Of DataGridViewRow)().Select(Function(R) CStr(R.Cells("NomeUtente").Value)))
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            Configurazioni.Close()
            Application.DoEvents()
        End Using

        Dim Selezione As F_SelezioneUtente = Sollerix.My.MyProject.Forms.F_SelezioneUtente
        Selezione.Show()
        Application.DoEvents()
        Assert.Contains("Mario", Selezione.Utente.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Selezione.Utente.Text = "Mario"
        Assert.True(Selezione.PasswordUtente.Visible)
        g_Utente = ""
        Selezione.PasswordUtente.Text = "sbagliata"
        Using Risposte As New RispostaAutomatica()
            Selezione.CommandAccedi.PerformClick()
            Application.DoEvents()
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.Equal("", g_Utente)

        Selezione.PasswordUtente.Text = "abcd"
        Using Risposte As New RispostaAutomatica(DialogResult.No)
            Selezione.CommandAccedi.PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal("Mario", g_Utente)
        Dim Principale = Sollerix.My.MyProject.Forms.F_PrimoAvvio
        Assert.True(Principale.Visible)
        Assert.False(Principale.Magazzin.Enabled)
        Assert.False(g_PermessiMagazzino)
        Assert.True(g_PermessiDocumenti)

        g_PuoiChiudereFormPrimoAvvio = True
        Principale.Close()
        g_PuoiChiudereFormPrimoAvvio = False
        g_Utente = "Amministratore"
    End Sub

    ''' <summary>
    ''' S7: F_Backup copies the archive folder under the name given; the end-of-session backup
    ''' (EseguiBackupManuale, which TerminaSessione2 runs before it ends the program) zips a copy
    ''' of the archive into the manual backups folder.
    ''' </summary>
    <Fact>
    Public Sub BackupCopiaEZipDellArchivio()
        VersioneDelProgramma()
        Dim Cartella As String = Archivio.Nuovo()
        g_DBPercorso = Path.GetDirectoryName(Cartella)
        g_DBNome = Path.GetFileName(Cartella)
        Dim Destinazione As String = Path.Combine(Path.GetTempPath(), "SollerixBackup_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Destinazione)

        Dim Backup As F_Backup = Sollerix.My.MyProject.Forms.F_Backup
        Backup.Show()
        Backup.FolderBrowserDialog1.SelectedPath = Destinazione
        Backup.PercorsoDestinazioneBackup.Text = Destinazione
        Backup.NomeBackup.Text = "Copia"
        Using Risposte As New RispostaAutomatica()
            Backup.EseguiBackup.PerformClick()
            Application.DoEvents()
            Assert.Equal(2, Risposte.Titoli.Count)
        End Using
        Backup.Close()
        Assert.Equal(File.ReadAllBytes(Path.Combine(Cartella, "dbms.mdb")), File.ReadAllBytes(Path.Combine(Destinazione, "Copia", "dbms.mdb")))

        ' Into the manual backups folder that F_SelezioneDatabase made at the start.
        g_MetodoDiCompressioneFile = ""
        Assert.True(Sollerix.My.MyProject.Forms.F_PrimoAvvio.EseguiBackupManuale())
        Dim Zip As String = Directory.GetFiles(g_PercorsoBaseBackupManuali, "Bak-*-" & g_DBNome & ".zip").Single()
        Assert.Contains("dbms.mdb", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Zip)))
        File.Delete(Zip)
    End Sub

    ''' <summary>
    ''' S8: Utility, Ottimizzazione. The documents dated before the date given are deleted, the
    ''' later ones stay. An older inventory goes with its rows.
    ''' </summary>
    <Fact>
    Public Sub CompattazioneCancellaDocumentiVecchi()
        VersioneDelProgramma()
        Dim Cartella As String = Archivio.Nuovo()
        g_DBPercorso = Path.GetDirectoryName(Cartella)
        g_DBNome = Path.GetFileName(Cartella)
        Esegui("INSERT INTO TabellaDocumenti (CodiceDocumento, NumeroDocumento, DataDocumento) VALUES (?, ?, ?)", "FT", 1, New Date(2020, 1, 10))
        Esegui("INSERT INTO TabellaDocumenti (CodiceDocumento, NumeroDocumento, DataDocumento) VALUES (?, ?, ?)", "FT", 2, New Date(2024, 5, 2))
        Esegui("INSERT INTO TabellaInventario (NumeroInventario, DataRiferimentoInventario) VALUES (?, ?)", 1, New Date(2020, 12, 31))
        Esegui("INSERT INTO TabellaRigheInventario (IndiceInventario, Codice) VALUES (?, ?)", CInt(Leggi("SELECT MAX(Indice) FROM TabellaInventario")), "ART001")

        Dim Compattazione As F_CompattazioneDatabase = Sollerix.My.MyProject.Forms.F_CompattazioneDatabase
        Compattazione.Show()
        Application.DoEvents()
        Compattazione.Data.Text = "01/01/2023"
        Using Risposte As New RispostaAutomatica()
            Compattazione.EseguiCompattazione.PerformClick()
            Application.DoEvents()
            Assert.Equal(4, Risposte.Titoli.Count)
        End Using
        ' The program asks to be restarted and closed the archive: it is opened again to check.
        If ConnessioneDB.State = System.Data.ConnectionState.Closed Then ConnessioneDB.Open()
        Assert.Equal(0, CInt(Leggi("SELECT COUNT(*) FROM TabellaDocumenti WHERE NumeroDocumento = ?", 1)))
        Assert.Equal(1, CInt(Leggi("SELECT COUNT(*) FROM TabellaDocumenti WHERE NumeroDocumento = ?", 2)))
        Assert.Equal(0, CInt(Leggi("SELECT COUNT(*) FROM TabellaRigheInventario")))
        Assert.True(g_OttimizzaAlRiavvio)
        g_OttimizzaAlRiavvio = False
        Sollerix.My.MyProject.Forms.F_SelezioneDatabase.Hide()
    End Sub

    ''' <summary>
    ''' S3: in F_SelezioneDatabase's maintenance menu an archive is renamed (name typed in
    ''' F_Password) and then compacted (JetEngine): the renamed folder is listed and selected, the
    ''' compacted archive keeps its rows and its version is reset for the next login's upgrade.
    ''' </summary>
    <Fact>
    Public Sub ArchivioRinominatoEOttimizzato()
        Dim Selezione As F_SelezioneDatabase = Sollerix.My.MyProject.Forms.F_SelezioneDatabase
        Selezione.Show()
        Application.DoEvents()
        Dim Nome As String = "Manut" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using Risposte As New RispostaAutomatica()
            Dim Crea As F_CreaNuovoArchivio = Sollerix.My.MyProject.Forms.F_CreaNuovoArchivio
            Crea.Show()
            Crea.NomeArchivio.Text = Nome
            Crea.CreaArchivio.PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal(Nome, Selezione.DatabaseAccessSelezionato.Text)

        ' The user types the new name in F_Password and confirms.
        Dim Digitazione As New Timer With {.Interval = 200}
        AddHandler Digitazione.Tick, Sub()
                                         Dim Richiesta = Sollerix.My.MyProject.Forms.F_Password
                                         If Richiesta.Visible Then
                                             Richiesta.ValoreProposto.Text = Nome & "R"
                                             Richiesta.Conferma.PerformClick()
                                         End If
                                     End Sub
        Digitazione.Start()
        Selezione.RinominaToolStripMenuItem.PerformClick()
        Digitazione.Stop()
        Dim Cartella As String = Path.Combine(Selezione.CartellaArchivi.Text, Nome & "R")
        Assert.True(File.Exists(Path.Combine(Cartella, "dbms.mdb")))
        Assert.False(Directory.Exists(Path.Combine(Selezione.CartellaArchivi.Text, Nome)))
        Assert.Equal(Nome & "R", Selezione.DatabaseAccessSelezionato.Text)

        ' As after a login: the archive is stamped with the program's version.
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Cartella, "dbms.mdb"))
            Connessione.Open()
            Dim Comando As New OleDb.OleDbCommand("INSERT INTO TabellaVersione (Versione) VALUES (?)", Connessione)
            Comando.Parameters.AddWithValue("?", g_Versione)
            Comando.ExecuteNonQuery()
        End Using
        Using Risposte As New RispostaAutomatica()
            Selezione.OttimizzaERiparaToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal(2, Risposte.Titoli.Count)
        End Using
        Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Cartella, "dbms.mdb"))
            Connessione.Open()
            Assert.Equal("0", New OleDb.OleDbCommand("SELECT Versione FROM TabellaVersione", Connessione).ExecuteScalar())
            Assert.True(CInt(New OleDb.OleDbCommand("SELECT COUNT(*) FROM TabellaMagazzini", Connessione).ExecuteScalar()) > 0)
        End Using
    End Sub

    ''' <summary>
    ''' S10: Opzioni, Utility, Esporta Dati in XML. The file named in the save dialog holds the
    ''' archive's tables, with a customer of the archive, and leaves out the configuration.
    ''' </summary>
    <Fact>
    Public Sub EsportazioneDatiInXML()
        Dim Cartella As String = Archivio.Nuovo()
        g_DBNome = Path.GetFileName(Cartella)
        Esegui("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Cliente) VALUES (?, ?, 1)", "C0009", "Bianchi Spa")
        Dim FileXML As String = Path.Combine(Cartella, "Esportazione.xml")

        Using Risposte As New RispostaAutomatica()
            SalvaConNome(FileXML, Sub() Sollerix.My.MyProject.Forms.F_PrimoAvvio.EsportDatiInXMLToolStripMenuItem.PerformClick())
        End Using
        Dim Dati As New System.Data.DataSet
        Dati.ReadXml(FileXML)
        Assert.Equal(Path.GetFileName(Cartella), Dati.DataSetName)
        Assert.Contains("Bianchi Spa", Dati.Tables("TabellaAnagrafiche").Rows.Cast(Of System.Data.DataRow)().Select(Function(r) r("RagioneSociale").ToString()))
        Assert.Null(Dati.Tables("TabellaConfigurazioni"))
    End Sub

    ''' <summary>
    ''' S9: F_Licenza's activation asks the licence server (the SQL Server stand-in, a local file
    ''' under SOLLERIX_SQLSERVER_DIR, never a network address) for the code: its Licenze table
    ''' knows no code, so the activation is refused and the archive stays in demo mode.
    ''' </summary>
    <Fact>
    Public Sub LicenzaRifiutata()
        Archivio.Nuovo()
        g_Attivato = False
        Dim Server As String = Path.Combine(Path.GetTempPath(), "SollerixServer_" & Guid.NewGuid().ToString("N"))
        Dim ServerPrima As String = Environment.GetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR")
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Server)
        IPServerPrincipaleSQL = "127.0.0.1,1433"

        Dim Licenza As F_Licenza = Sollerix.My.MyProject.Forms.F_Licenza
        Using Risposte As New RispostaAutomatica()
            Licenza.Show()
            Application.DoEvents()
            Licenza.CodicePerAttivazione.Text = "ABCDEF123456"
            Licenza.VerificaLicenza2()
            Application.DoEvents()
            Assert.Single(Risposte.Titoli)
        End Using
        Assert.False(g_Attivato)
        Assert.Equal("", Licenza.CodicePerAttivazione.Text)
        Assert.True(File.Exists(Path.Combine(Server, "dbutenti.db")))
        Licenza.Close()
        IPServerPrincipaleSQL = ""
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", ServerPrima)
    End Sub

    ''' <summary>
    ''' The archive selection as a user reaches it from a session: the main window's "Cambia
    ''' database / utente", which closes the windows and the archive in use.
    ''' </summary>
    Private Shared Function CambiaArchivio() As F_SelezioneDatabase
        Dim Principale As F_PrimoAvvio = Sollerix.My.MyProject.Forms.F_PrimoAvvio
        Principale.Show()
        Principale.TimerNews.Stop()
        Principale.TimerFormBenvenuto.Stop()
        Principale.Disconnetti.PerformClick()
        Application.DoEvents()
        Return Sollerix.My.MyProject.Forms.F_SelezioneDatabase
    End Function

    ''' <summary>
    ''' Accedi as the user clicks it, up to the main window (whose forced-update check and welcome
    ''' timers are then stopped). A login that has not come back within two minutes ends the test
    ''' run with that reason instead of stalling it.
    ''' </summary>
    Private Shared Sub Accedi(Selezione As F_SelezioneDatabase)
        ' The login runs on this thread, which a hang never gives back: the run ends with the reason.
        Using Guardia As New Threading.Timer(Sub()
                                                 Console.Error.WriteLine("AdminArchiveTests: Accedi has not come back in two minutes")
                                                 Environment.Exit(1)
                                             End Sub, Nothing, 120000, Threading.Timeout.Infinite)
            Using Risposte As New RispostaAutomatica(DialogResult.No)
                Selezione.CommandAccedi.PerformClick()
                Application.DoEvents()
            End Using
        End Using
        Sollerix.My.MyProject.Forms.F_PrimoAvvio.TimerNews.Stop()
        Sollerix.My.MyProject.Forms.F_PrimoAvvio.TimerFormBenvenuto.Stop()
    End Sub

    ''' <summary>Ends a test that logged into a SQL Server or cloud archive: the next start opens Access again.</summary>
    Private Shared Sub TornaAdAccess(Selezione As F_SelezioneDatabase, ServerPrima As String)
        g_PuoiChiudereFormPrimoAvvio = True
        Sollerix.My.MyProject.Forms.F_PrimoAvvio.Close()
        g_PuoiChiudereFormPrimoAvvio = False
        ConnessioneDB.Close()
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "Configurazioni", "TipoDBUltimoAccesso", "MS Access", False)
        If Not Selezione.IsDisposed Then Selezione.TipoDatabase.Text = "MS Access" : Selezione.Hide()
        ' The selection window made along the way goes too: its web boxes, left with a handle, make
        ' Mono's next message box throw when it disables the open windows.
        Sollerix.My.MyProject.Forms.F_SelezioneDatabase = Nothing
        g_ArchivioinCloud = False
        g_ArchivioSQLLocale = False
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", ServerPrima)
    End Sub

    ''' <summary>
    ''' S11: from a session on an Access archive with a customer, "Cambia database / utente" leads to
    ''' F_SelezioneDatabase; with the SQL Server's address, port, new catalogue, user and password
    ''' typed in, Connetti finds the (empty) catalogue and Accedi creates its tables and default
    ''' rows, stamps the version and opens the main window on it. Its SQL Server entry
    ''' (F_DBSQLServer) copies the Access archive into it (the copy the button runs before it ends
    ''' the program); the customer is changed on the server and the server's data are copied back
    ''' into a new Access archive, which holds the change. The server is the stand-in: a local file
    ''' per catalogue under SOLLERIX_SQLSERVER_DIR.
    ''' </summary>
    <Fact>
    Public Sub ArchivioSQLServerApertoDallaSelezione()
        Dim ServerPrima As String = Environment.GetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR")
        Dim Server As String = Path.Combine(Path.GetTempPath(), "SollerixServer_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Server)
        VersioneDelProgramma()
        Dim Cartella As String = Archivio.Nuovo()
        Esegui("INSERT INTO TabellaAnagrafiche (Codice, RagioneSociale, Cliente) VALUES (?, ?, 1)", "C0007", "Rossi Srl")
        Esegui("INSERT INTO TabellaLogoAziendale (Immagine, NomeDatabase) VALUES (?, ?)", New Byte() {1, 2, 3}, "Ditta")
        ScriviSuIni(Path.Combine(Cartella, "Configurazioni.ini"), "UtenteAvvio", "UtenteAvvio", "Amministratore", False)
        Dim Selezione As F_SelezioneDatabase = CambiaArchivio()
        Dim Copia As F_DBSQLServer = Sollerix.My.MyProject.Forms.F_DBSQLServer
        Try
            Selezione.TipoDatabase.Text = "MS SQL Server"
            Selezione.IndirizzoSQLLocale.Text = "192.168.10.20"
            Selezione.PortaSQLLocale.Text = "1433"
            Selezione.NomeDatabaseSQLLocale.Text = "DittaSQL"
            Selezione.UtenteSQLLocale.Text = "sa"
            Selezione.PasswordSQLLocale.Text = "Segreta1"
            Selezione.ConnettiSQLLocale.PerformClick()
            Assert.Equal("CONNESSO", Selezione.StatoDataBaseSQLLocale.Text)

            Accedi(Selezione)
            Assert.Equal("SQLServerLocale", g_TipoDatabaseUtilizzato)
            Assert.Equal(Path.Combine(Server, "dittasql.db"), ConnessioneDB.DataSource)
            Assert.Equal(g_Versione, Leggi("SELECT Versione FROM TabellaVersione"))
            Assert.Equal(0, CInt(Leggi("SELECT LogoFull FROM TabellaConfigurazioni")))
            Assert.Equal(1, CInt(Leggi("SELECT COUNT(*) FROM TabellaAnagrafiche WHERE Codice = ?", "CLIGEN")))
            Assert.True(Sollerix.My.MyProject.Forms.F_PrimoAvvio.Visible)

            Copia.Show()
            Application.DoEvents()
            Copia.CartellaArchivi.Text = Path.GetDirectoryName(Cartella)
            Copia.CaricaDataBaseLocali()
            Copia.DatabaseAccessSelezionato.Text = Path.GetFileName(Cartella)
            Using Risposte As New RispostaAutomatica()
                Assert.True(Copia.EsportaArchivioInSQLServer())
                Assert.Equal(3, Risposte.Titoli.Count)
            End Using
            ' As the next start opens the SQL Server archive.
            ConnessioneDB.ConnectionString = g_StringaConnessioneDB
            ConnessioneDB.Open()
            Assert.Equal("Rossi Srl", Leggi("SELECT RagioneSociale FROM TabellaAnagrafiche WHERE Codice = ?", "C0007"))
            Esegui("UPDATE TabellaAnagrafiche SET RagioneSociale = ? WHERE Codice = ?", "Rossi e Figli Srl", "C0007")

            Dim Destinazione As String = Path.Combine(Path.GetTempPath(), "SollerixDaSQL_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Destinazione)
            Copia.PercorsoDestinazioneBackup.Text = Destinazione
            Copia.NomeBackup.Text = "DaSQL"
            Using Risposte As New RispostaAutomatica()
                Copia.ImportaInLocale.PerformClick()
                Application.DoEvents()
                Assert.Equal({"Esportazione dati effettuata!"}, Risposte.Testi)
            End Using
            Using Connessione As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Destinazione, "DaSQL", "dbms.mdb"))
                Connessione.Open()
                Dim Comando As New OleDb.OleDbCommand("SELECT RagioneSociale FROM TabellaAnagrafiche WHERE Codice = ?", Connessione)
                Comando.Parameters.AddWithValue("?", "C0007")
                Assert.Equal("Rossi e Figli Srl", Comando.ExecuteScalar())
                ' The image tables go through SqlClient both ways.
                Assert.Equal(New Byte() {1, 2, 3}, New OleDb.OleDbCommand("SELECT Immagine FROM TabellaLogoAziendale", Connessione).ExecuteScalar())
            End Using
        Finally
            Copia.Close()
            TornaAdAccess(Selezione, ServerPrima)
            TipoDB = "Access"
        End Try
    End Sub

    ''' <summary>
    ''' S3: F_SelezioneDatabase's maintenance menu exports the selected archive folder into the
    ''' folder chosen in the folder dialog, and imports that copy back under a new name typed in
    ''' F_Password: the imported archive is listed.
    ''' </summary>
    <Fact>
    Public Sub ArchivioEsportatoEReimportato()
        Dim Selezione As F_SelezioneDatabase = Sollerix.My.MyProject.Forms.F_SelezioneDatabase
        Selezione.Show()
        Application.DoEvents()
        Dim Nome As String = Selezione.DatabaseAccessSelezionato.Text
        Dim Nuovo As String = "Importato" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim Destinazione As String = Path.Combine(Path.GetTempPath(), "SollerixEsportazione_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Destinazione)

        ' The user picks the folder in the folder dialog and confirms it (the code reads its
        ' SelectedPath) and types the new name in F_Password.
        Dim Digitazione As New Timer With {.Interval = 200}
        AddHandler Digitazione.Tick, Sub()
                                         For Each Finestra As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If Finestra.GetType().FullName.EndsWith("+DialogForm") Then Finestra.DialogResult = DialogResult.OK
                                         Next
                                         Dim Richiesta = Sollerix.My.MyProject.Forms.F_Password
                                         If Richiesta.Visible Then
                                             Richiesta.ValoreProposto.Text = Nuovo
                                             Richiesta.Conferma.PerformClick()
                                         End If
                                     End Sub
        Digitazione.Start()
        Using Risposte As New RispostaAutomatica()
            Selezione.FolderBrowserDialog1.SelectedPath = Destinazione
            Selezione.EsportaToolStripMenuItem.PerformClick()
            Assert.True(File.Exists(Path.Combine(Destinazione, Nome, "dbms.mdb")))

            Selezione.FolderBrowserDialog1.SelectedPath = Path.Combine(Destinazione, Nome)
            Selezione.ImportaArchivioToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Esportazione effettuata!", "Importazione effettuata!"}, Risposte.Testi)
        End Using
        Digitazione.Stop()
        Assert.True(File.Exists(Path.Combine(Selezione.CartellaArchivi.Text, Nuovo, "dbms.mdb")))
        Assert.Contains(Nuovo, Selezione.DatabaseAccessSelezionato.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Selezione.Hide()
    End Sub

    ''' <summary>
    ''' S11: F_SelezioneDatabase, reached from a session by "Cambia database / utente", opens a cloud
    ''' archive. The vendor's users server (the stand-in's DBUtenti catalogue) knows the Cloud Code as
    ''' the vendor records it on activation; Connetti tests the server and the code, Accedi creates
    ''' the cloud archive's tables and opens the main window on it, and the main window's inCloud
    ''' entry (F_DBinCloud) shows the archive in use and opens F_InformazioniCloud.
    ''' </summary>
    <Fact>
    Public Sub ArchivioInCloudApertoConIlCloudCode()
        AccountingTests.NuovoArchivio()
        Dim ServerPrima As String = Environment.GetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR")
        Dim Server As String = Path.Combine(Path.GetTempPath(), "SollerixServer_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR", Server)
        Environment.SetEnvironmentVariable("SOLLERIX_CLOUD_HOST", "127.0.0.01") ' 127.0.0.1 in the 10 characters at least that Connetti's address check asks for
        Using Connessione As New OleDb.OleDbConnection("provider=sqloledb;Data Source=127.0.0.1;Initial Catalog=DBUtenti;")
            Connessione.Open()
            Dim Attivazione As New OleDb.OleDbCommand("INSERT INTO Attivazioni (WF_Login, IP, NomeDB, Scadenza, Email) VALUES ('WFLG_ROSSI01', '127.0.0.1', 'CloudRossi', ?, 'info@rossi.example')", Connessione)
            Attivazione.Parameters.AddWithValue("?", Date.Today.AddYears(1).ToString("dd/MM/yyyy"))
            Attivazione.ExecuteNonQuery()
        End Using

        Dim Selezione As F_SelezioneDatabase = CambiaArchivio()
        Try
            Selezione.TipoDatabase.Text = "inCloud"
            Selezione.CloudCode.Text = "ROSSI01"
            Selezione.PasswordAccessoCloud.Text = "password1"
            Selezione.Connetti.PerformClick()
            Assert.Equal("CONNESSO", Selezione.StatoDataBaseInCloud.Text)

            Accedi(Selezione)
            Assert.Equal("inCloud", g_TipoDatabaseUtilizzato)
            Assert.Equal(Path.Combine(Server, "cloudrossi.db"), ConnessioneDB.DataSource)
            Assert.Equal(g_Versione, Leggi("SELECT Versione FROM TabellaVersione"))
            Assert.Equal(0, CInt(Leggi("SELECT LogoFull FROM TabellaConfigurazioni")))
            Assert.True(Sollerix.My.MyProject.Forms.F_PrimoAvvio.Visible)

            ' A mobile user saved in F_Configurazioni is listed without its password, which a click on the row still loads.
            Dim Configurazioni As F_Configurazioni = Sollerix.My.MyProject.Forms.F_Configurazioni
            Configurazioni.Show()
            Configurazioni.TabControl1.SelectedTab = Configurazioni.TabUtentiMobili
            Application.DoEvents()
            Configurazioni.Utente.Text = "tecnico1"
            Configurazioni.Password.Text = "abcd1"
            Configurazioni.InserisciUtenteDispositiviMobili.PerformClick()
            Assert.False(Configurazioni.Griglia.Columns("PasswordUtente").Visible)
            Configurazioni.Griglia.CurrentCell = Configurazioni.Griglia.Rows(0).Cells(1)
            Assert.Equal("abcd1", Configurazioni.Password.Text)
            Using Risposte As New RispostaAutomatica(DialogResult.No)
                Configurazioni.Close()
                Application.DoEvents()
            End Using

            Dim Cloud As F_DBinCloud = Sollerix.My.MyProject.Forms.F_DBinCloud
            Cloud.Show()
            Assert.Contains("CloudRossi", Cloud.LabelStato.Text)
            Assert.True(Cloud.ImportaDatiInCloud.Enabled)
            Dim InformazioniViste As Boolean
            Dim Chiusura As New Timer With {.Interval = 200}
            AddHandler Chiusura.Tick, Sub()
                                          Dim Informazioni As F_InformazioniCloud = Sollerix.My.MyProject.Forms.F_InformazioniCloud
                                          If Informazioni.Visible Then InformazioniViste = True : Informazioni.Close()
                                      End Sub
            Chiusura.Start()
            Cloud.Informazioni.PerformClick()
            Chiusura.Dispose()
            Assert.True(InformazioniViste)
            Cloud.Close()
        Finally
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "CloudCode", "UltimoAccesso", "", False)
            TornaAdAccess(Selezione, ServerPrima)
        End Try
    End Sub

End Class
