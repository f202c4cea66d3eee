''' <summary>
''' Notice shown by F_SelezioneDatabase (from its BackgroundWorker1) while it tests the connection
''' to the cloud's main SQL Server: the test sets g_TestConnessioneSQL, which F_SelezioneDatabase
''' waits for until its timer gives up and closes this notice.
''' </summary>
Public Class F_TestConnessioneSQL
    Inherits F_Attesa

    Public Sub New()
        MyBase.New()
        Me.Name = "F_TestConnessioneSQL"
        Me.Messaggio.Text = "Test di connessione al server in corso, attendere..."
    End Sub

    ''' <summary>
    ''' Runs on Show, also from the worker thread that has no message loop for Shown.
    ''' </summary>
    Private Sub F_TestConnessioneSQL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Using Connessione As New OleDb.OleDbConnection("provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=Master;User Id=sa; Connect Timeout=5")
                Connessione.Open()
            End Using
            g_TestConnessioneSQL = True
        Catch ex As Exception
            g_TestConnessioneSQL = False
        End Try
    End Sub

    Private Sub F_TestConnessioneSQL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

End Class
