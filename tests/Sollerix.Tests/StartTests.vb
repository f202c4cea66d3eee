' Tests of the start and administration jobs. Each runs the program's own code as the program
' joins it; the program's Friend members are reached through InternalsVisibleTo.
Public Class StartTests

    ''' <summary>
    ''' S1: on a new machine F_SelezioneDatabase creates the first archive Azienda1 with its schema
    ''' and lists it; Accedi opens it, stamps the version, and F_SelezioneUtente logs in as
    ''' Amministratore.
    ''' </summary>
    <Fact>
    Public Sub PrimoAvvioCreaArchivioEAccede()
        Dim Selezione As F_SelezioneDatabase = Sollerix.My.MyProject.Forms.F_SelezioneDatabase
        Selezione.Show()
        Application.DoEvents()

        Dim Cartella As String = Path.Combine(g_PercorsoBaseDataBase, "Azienda1")
        Assert.StartsWith(Environment.GetEnvironmentVariable("HOME"), g_PercorsoBaseDataBase)
        Assert.True(File.Exists(Path.Combine(Cartella, "dbms.mdb")))
        Assert.Equal("Azienda1", Selezione.DatabaseAccessSelezionato.Text)

        Using Risposte As New RispostaAutomatica(DialogResult.No)
            Selezione.CommandAccedi.PerformClick()
            Application.DoEvents()
        End Using

        Assert.Equal("Amministratore", g_Utente)
        Assert.Equal(g_Versione, Leggi("SELECT Versione FROM TabellaVersione"))
        Assert.Equal(1, CInt(Leggi("SELECT COUNT(*) FROM TabellaAnagrafiche WHERE Codice = ?", "CLIGEN")))
        Assert.True(Sollerix.My.MyProject.Forms.F_PrimoAvvio.Visible)
        ' The login loaded the archive's settings and the main window put its warehouse in use; the
        ' new archive's letterhead setting, which every print compares with 0, is filled.
        Assert.Equal("01", g_CodiceMagazzino)
        Assert.Equal(2, g_DecimaliPrezzo)
        Assert.Equal(0, CInt(Leggi("SELECT LogoFull FROM TabellaConfigurazioni")))

        ' Only the session-ending paths may close the main window; closing it stops its timers.
        g_PuoiChiudereFormPrimoAvvio = True
        Sollerix.My.MyProject.Forms.F_PrimoAvvio.Close()
        g_PuoiChiudereFormPrimoAvvio = False
    End Sub

End Class
