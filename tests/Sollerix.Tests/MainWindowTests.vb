' Tests of the main window (F_PrimoAvvio) and of the configuration window (F_Configurazioni).
Public Class MainWindowTests

    ''' <summary>
    ''' The main window opening on a new archive (S1, S12): its Load builds the "new document" menu
    ''' from the document types, the sections, the memo grid with the memo written to the archive, the
    ''' last documents and the due dates.
    ''' </summary>
    <Fact>
    Public Sub FinestraPrincipaleCaricaMenuDocumentiEMemo()
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "MainWindowTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Cartella)
        Dim Moduli = Sollerix.My.MyProject.Forms

        ' A new Access archive with every table and the default rows, opened as Accedi opens it.
        TipoDB = "Access"
        g_TipoDatabaseUtilizzato = "Access"
        Moduli.F_CreazioneAggiornamentoDB.CreaDatabase(Cartella, "dbms.mdb", "Creazione", False)
        InserisciParametriDefaultArchivio("Tutti", Path.Combine(Cartella, "dbms.mdb"), "Temporanea", False)
        g_StringaConnessioneDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Cartella, "dbms.mdb") & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        If ConnessioneDB.State = System.Data.ConnectionState.Open Then ConnessioneDB.Close()
        ConnessioneDB.ConnectionString = g_StringaConnessioneDB
        ConnessioneDB.Open()
        g_Utente = "Amministratore"
        g_DBNome = "Azienda1"
        g_DBPercorso = Cartella
        g_CartellaCondivisa = Cartella

        Dim Memo As New OleDb.OleDbCommand("INSERT INTO TabellaMemo (Data, Descrizione, Eseguita, NumeroAllegati) VALUES (?, ?, 0, 0)", ConnessioneDB)
        Memo.Parameters.AddWithValue("?", Date.Today)
        Memo.Parameters.AddWithValue("?", "Telefonare al fornitore")
        Memo.ExecuteNonQuery()

        Leggi("INSERT INTO TabellaDocumenti (CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, RagioneSociale, TotaleDocumento, TotaleDaVisualizzareInCercaDocumenti) VALUES ('FA', 'Fattura', 1, '', ?, 0, 'Rossi Mario', 122, 122)", Date.Today)
        Leggi("INSERT INTO TabellaScadenze (Data, IndiceAnagrafica, Anagrafica, Riferimento, Dare, ResiduoDaPagare, Aperta, Saldata, Insoluta, Visibile) VALUES (?, 0, 'Bianchi Srl', 'FT 3', 50, 50, 1, 0, 0, 1)", Date.Today)

        ' F_SelezioneUtente's last step.
        Dim Finestra = Moduli.F_PrimoAvvio
        Finestra.Show()
        Try
            Dim Voci As New List(Of String)
            For Each Voce As ToolStripItem In Finestra.NuovoDocumento.DropDownItems
                Voci.Add(Voce.Name)
            Next
            Assert.Contains("Ordinamento", Voci)
            Assert.Contains("AltriDocumenti", Voci)
            ' Document types come before the separator and the two fixed entries.
            Assert.True(Voci.Count > 3, "nessun tipo di documento nel menu: " & String.Join(",", Voci))

            Assert.True(Finestra.PanelInfo.TabPages.Contains(Finestra.TabPageMemo))
            Assert.Equal(1, Finestra.GrigliaMemo.RowCount)
            Assert.Equal("Telefonare al fornitore", Finestra.GrigliaMemo.Rows(0).Cells(2).Value)
            ' The last documents and the due dates of the coming week.
            Assert.Equal(1, Finestra.GrigliaUltimiDocumenti.RowCount)
            Assert.Equal("Rossi Mario", Finestra.GrigliaUltimiDocumenti.Rows(0).Cells(6).Value)
            Assert.Equal(1, Finestra.GrigliaScadenze.RowCount)
        Finally
            ' Only the session-ending paths may close the main window.
            g_PuoiChiudereFormPrimoAvvio = True
            Finestra.Close()
            g_PuoiChiudereFormPrimoAvvio = False
            ConnessioneDB.Close()
        End Try
    End Sub

End Class
