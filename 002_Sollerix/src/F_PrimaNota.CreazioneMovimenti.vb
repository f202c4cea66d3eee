' Rebuilds the TabellaPrimaNota movements on request and opens the accounts dialog. The rebuild
' runs in a fixed order. It asks for confirmation, then deletes movements. It counts source rows
' to size the progress bar. It inserts one movement per document with a positive down payment,
' then aligns each row of TabellaScadenze. The form's controls stay disabled for the whole run.
' The shared counter g_MovimentiInseritiConProceduraAutomatica is zeroed before and after the run,
' and the shown code never increments it. The final count therefore comes only from the helper
' calls made in between.
Option Explicit On
Option Infer Off

Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Ionic.Zip
Imports Newtonsoft.Json.Linq
Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

    Private Sub CreaMovimenti_Click(sender As System.Object, e As System.EventArgs) Handles CreaMovimenti.Click

        Dim DescrizioneMovimento As String
        Dim MySQLPN As New OleDbCommand
        Dim MySQLCheck As New OleDbCommand
        Dim MySQLCheck2 As New OleDbCommand

        Dim LlDrDocumenti As OleDbDataReader
        Dim LlDrScadenze As OleDbDataReader

        ' The second button (No) is the default, so pressing Enter cancels before anything is
        ' deleted.
        If MsgBox("Attenzione, questa operazione cancellerà tutti i movimenti presenti in prima nota e li ricreerà in base ai pagamenti effettuati dal: " & DataCreazioneAutomaticaMovimenti.Text & "." & vbLf & vbLf & "PROCEDERE CON L'OPERAZIONE?", MsgBoxStyle.Question + vbDefaultButton2 + vbYesNo) = vbNo Then
            MsgBox("Operazione annullata!", MsgBoxStyle.Information)

            Exit Sub
        End If

        g_MovimentiInseritiConProceduraAutomatica = 0

        GroupBox1.Enabled = False
        Me.Enabled = False
        GroupBox8.Enabled = False


        Chiudi.Enabled = False
        Stampa.Enabled = False

        Me.Enabled = False

        ' When NonCancellareMovimentiManuali is checked, rows with both IndiceAssociatoDocumento
        ' and IndiceAssociatoScadenza equal to 0 survive. Those are the only rows this rebuild
        ' never recreates, because it always passes a nonzero document index or goes through a
        ' due-date row.
        g_Comando = "DELETE from TabellaPrimaNota "
        If NonCancellareMovimentiManuali.Checked = True Then
            g_Comando = g_Comando & " where IndiceAssociatoDocumento <> 0 or IndiceAssociatoScadenza <> 0 "
        End If

        MySQLPN.CommandText = g_Comando
        MySQLPN.Connection = ConnessioneDB
        MySQLPN.ExecuteNonQuery()
        MySQLPN.Dispose()

        AggiornaGriglia()

        Me.Cursor = Cursors.WaitCursor

        ' These two counts only size the progress bar. With 3 documents and 2 due dates, Maximum
        ' is 6 and Value starts at 1. It then rises to exactly 6 after one step per row.
        g_Comando = "Select count(*) as SommaDocumenti FROM TabellaDocumenti where ImportoAcconto > 0 "

        MySQLCheck.CommandText = g_Comando
        MySQLCheck.Connection = ConnessioneDB

        Dim lldrCheck As OleDbDataReader

        lldrCheck = MySQLCheck.ExecuteReader

        Dim SommaRighe As Integer

        If lldrCheck.HasRows = True Then
            lldrCheck.Read()

            If IsDBNull(lldrCheck.Item("SommaDocumenti")) = False Then
                SommaRighe = lldrCheck.Item("SommaDocumenti")

            End If
        End If

        lldrCheck.Close()

        g_Comando = "Select count(*) as SommaScadenze FROM TabellaScadenze where Indice > 0 "

        MySQLCheck2.CommandText = g_Comando
        MySQLCheck2.Connection = ConnessioneDB

        Dim lldrCheck2 As OleDbDataReader

        lldrCheck2 = MySQLCheck2.ExecuteReader
        If lldrCheck2.HasRows = True Then
            lldrCheck2.Read()

            If IsDBNull(lldrCheck2.Item("SommaScadenze")) = False Then
                SommaRighe = SommaRighe + lldrCheck2.Item("SommaScadenze")
            End If
        End If

        lldrCheck2.Close()

        ' The document count ignores the null CodicePagamentoAcconto filter used below, so it can
        ' exceed the rows actually stepped. The bar then stops short of Maximum rather than
        ' overflowing.
        ProgressBarMenu.Maximum = SommaRighe + 1
        ProgressBarMenu.Value = 1


        ' Only this query goes through TraduciQueryPerSQL for the cloud archive. The count and
        ' due-date queries are sent unchanged.
        g_Comando = "Select * FROM TabellaDocumenti where not isnull(ImportoAcconto) and ImportoAcconto > 0 and not isnull(CodicePagamentoAcconto)"
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        MySQLPN.CommandText = g_Comando
        MySQLPN.Connection = ConnessioneDB
        LlDrDocumenti = MySQLPN.ExecuteReader

        If LlDrDocumenti.HasRows = True Then
            Do While LlDrDocumenti.Read

                DescrizioneMovimento = ""

                ' The movement description is the "Conto" value looked up from the down-payment
                ' code. It stays empty if the code is null.
                If Not IsDBNull(LlDrDocumenti.Item("CodicePagamentoAcconto")) Then
                    DescrizioneMovimento = TrovaDatiPagamentoDaCodice(LlDrDocumenti.Item("CodicePagamentoAcconto"), "Conto")
                End If

                ' A "Credito" document becomes an Entrate movement labelled with its own type,
                ' number and date. A "Debito" document becomes an Uscite movement labelled with
                ' the Riferimento fields instead. Any other result inserts nothing. The document
                ' index goes first and the due-date index is 0, which is what the selective delete
                ' above relies on.
                If DocumentoCreaDebitoCredito(LlDrDocumenti.Item("CodiceDocumento")) = "Credito" Then
                    InserisciMovimentoInPrimaNota(Val(LlDrDocumenti.Item("Indice")), 0, DateValue(LlDrDocumenti.Item("DataDocumento")), DescrizioneMovimento,
                                                  LlDrDocumenti.Item("TipoDocumento") & " N° " & LlDrDocumenti.Item("NumeroDocumento") & " del " & LlDrDocumenti.Item("DataDocumento") & "  " & LlDrDocumenti.Item("DescrizioneAcconto"), LlDrDocumenti.Item("CodicePagamentoAcconto"),
                                                  LlDrDocumenti.Item("RagioneSociale"), LlDrDocumenti.Item("ImportoAcconto"), "Entrate", 0, 0)


                End If

                If DocumentoCreaDebitoCredito(LlDrDocumenti.Item("CodiceDocumento")) = "Debito" Then
                    InserisciMovimentoInPrimaNota(Val(LlDrDocumenti.Item("Indice")), 0, DateValue(LlDrDocumenti.Item("DataDocumento")), DescrizioneMovimento,
                                                       LlDrDocumenti.Item("Riferimento") & " N° " & LlDrDocumenti.Item("NumeroRiferimento") & " del " & LlDrDocumenti.Item("DataRiferimento") & "  " & LlDrDocumenti.Item("DescrizioneAcconto"), LlDrDocumenti.Item("CodicePagamentoAcconto"),
                                                       LlDrDocumenti.Item("RagioneSociale"), LlDrDocumenti.Item("ImportoAcconto"), "Uscite", 0, 0)

                End If

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' DoEvents keeps the window repainting during the loop. Clicks are already blocked
                ' because the form was disabled.
                System.Windows.Forms.Application.DoEvents()


            Loop
        End If

        LlDrDocumenti.Close()

        'ora lavoro le scadenze
        g_Comando = "Select Indice FROM TabellaScadenze where Indice > 0 "
        MySQLPN.CommandText = g_Comando
        MySQLPN.Connection = ConnessioneDB
        LlDrScadenze = MySQLPN.ExecuteReader

        If LlDrScadenze.HasRows = True Then

            Do While LlDrScadenze.Read

                ' Each due-date row is handed over by index only. Whatever that helper writes to
                ' the first note is decided there.
                AllineaSituazioneScadenzaInPrimaNota(LlDrScadenze.Item("Indice"))

                ' Errors are suppressed only around the increment, so a Value beyond Maximum
                ' cannot abort the loop.
                On Error Resume Next
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                On Error GoTo 0
                System.Windows.Forms.Application.DoEvents()


            Loop
        End If
        LlDrScadenze.Close()
        ProgressBarMenu.Value = 0


        GroupBox1.Enabled = True
        Me.Enabled = True
        GroupBox8.Enabled = True

        Chiudi.Enabled = True
        Stampa.Enabled = True
        Me.Enabled = True

        ' A zero count is reported as no payments since the chosen date, which relies on the
        ' helpers raising the counter.
        If g_MovimentiInseritiConProceduraAutomatica > 0 Then
            MsgBox("Sono stati inseriti: " & g_MovimentiInseritiConProceduraAutomatica & " movimenti!", MsgBoxStyle.Information)
        Else
            MsgBox("Non è stato fatto alcun pagamento dal: " & DataCreazioneAutomaticaMovimenti.Text, MsgBoxStyle.Information)
        End If

        g_MovimentiInseritiConProceduraAutomatica = 0 ' resetto il conteggio

        AggiornaGriglia()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione automatica movimenti di prima nota (Dal: " & DataCreazioneAutomaticaMovimenti.Text & ")", False)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The grid and totals are refreshed after the dialog closes, because accounts may have been
    ''' edited there.
    ''' </summary>
    Private Sub ApriTabellaConti_Click(sender As System.Object, e As System.EventArgs) Handles ApriTabellaConti.Click
        F_ContiPrimaNota.ShowDialog()
        F_ContiPrimaNota.Dispose()

        AggiornaGrigliaConti()

        CalcolaTotali()
    End Sub



    Private Sub Data_TextChanged(sender As System.Object, e As System.EventArgs) Handles Data.TextChanged

    End Sub
End Class
