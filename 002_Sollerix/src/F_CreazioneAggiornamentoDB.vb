' Reports database creation or update progress on the F_SelezioneDatabase form. Each call advances
' its progress bar by one, turns that count into a percentage, picks a status label from the
' storage-mode globals and repaints.
Imports System.Data.OleDb


Partial Public Class F_CreazioneAggiornamentoDB

    Dim ConnessioneDB As New OleDbConnection
    Dim StringaConnessione As String

    Dim VersioneNEWDatabase As String = "7.3.0"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub AggionaProgressBarAggiornamento(ByVal Aggiornamento As Boolean)

        ' Nothing is shown when either global flag is set or the selection form is hidden.
        If g_AggiornamentoCreazioneDBLocaledaDBinCloud = True Then Exit Sub
        
        If g_CliccatoSuAggiornaDBDaConfigurazioni = True Then Exit Sub


        If F_SelezioneDatabase.Visible = False Then Exit Sub

        F_SelezioneDatabase.ProgressBarAggiornamento.Value = F_SelezioneDatabase.ProgressBarAggiornamento.Value + 1

        Dim ProgBarStep As Double
        If Aggiornamento = True Then
            ' Totals are 171 steps for an update and 89 for a creation; after 85 update calls this
            ' gives 100/171*85 ≈ 49.7, shown as 49%.
            ProgBarStep = (100 / 171) * F_SelezioneDatabase.ProgressBarAggiornamento.Value
        Else
            ProgBarStep = (100 / 89) * F_SelezioneDatabase.ProgressBarAggiornamento.Value
        End If
        ' Non-cloud storage gets a generic label; cloud storage splits on g_ArchivioSQLLocale.
        If g_ArchivioinCloud = False Then
            F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento database in corso ..."
        ElseIf g_ArchivioSQLLocale = False Then
            If Aggiornamento = True Then
                F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento del database inCloud in corso ..."
            Else
                F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Creazione del database inCloud in corso ..."
            End If
        Else
            If Aggiornamento = True Then
                F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Aggiornamento del database SQL Server locale in corso ..."
            Else
                F_SelezioneDatabase.LabelAggiornamentoInCorso.Text = "Creazione del database SQL Server locale in corso ..."
            End If
        End If

        F_SelezioneDatabase.PercentualeAvanzamento.Text = Int(ProgBarStep) & "%"

        F_SelezioneDatabase.ProgressBarAggiornamento.Refresh()
        ' DoEvents processes pending window messages so the new value appears immediately.
        Application.DoEvents()
        F_SelezioneDatabase.Refresh()

    End Sub


End Class
