''' <summary>
''' Helpers shared by the compact reports written without the designer: they build the text boxes,
''' labels and lines of a Designer-style InitializeComponent, open a parameterised reader for
''' ReportStart and fill the company letterhead from TabellaConfigurazioni.
''' </summary>
Module StampaLayout

    ''' <summary>A text box 0.2 inch high, bound to the column Campo (empty Campo: filled in code).</summary>
    Public Function CampoStampa(ByVal Nome As String, ByVal Campo As String, ByVal Sinistra As Single, ByVal Alto As Single, ByVal Larghezza As Single, Optional ByVal Stile As String = "font-size: 8pt") As DataDynamics.ActiveReports.TextBox
        Dim Casella As New DataDynamics.ActiveReports.TextBox
        Casella.Name = Nome
        Casella.DataField = Campo
        Casella.Left = Sinistra
        Casella.Top = Alto
        Casella.Width = Larghezza
        Casella.Height = 0.2!
        Casella.Style = Stile
        Return Casella
    End Function

    ''' <summary>A fixed caption, bold by default.</summary>
    Public Function EtichettaStampa(ByVal Nome As String, ByVal Testo As String, ByVal Sinistra As Single, ByVal Alto As Single, ByVal Larghezza As Single, Optional ByVal Stile As String = "font-size: 8pt; font-weight: bold") As DataDynamics.ActiveReports.Label
        Dim Etichetta As New DataDynamics.ActiveReports.Label
        Etichetta.Name = Nome
        Etichetta.Text = Testo
        Etichetta.Left = Sinistra
        Etichetta.Top = Alto
        Etichetta.Width = Larghezza
        Etichetta.Height = 0.2!
        Etichetta.Style = Stile
        Return Etichetta
    End Function

    ''' <summary>A horizontal grey line at height Alto, from the left edge to Larghezza.</summary>
    Public Function LineaStampa(ByVal Nome As String, ByVal Alto As Single, ByVal Larghezza As Single) As DataDynamics.ActiveReports.Line
        Dim Linea As New DataDynamics.ActiveReports.Line
        Linea.Name = Nome
        Linea.LineColor = System.Drawing.Color.DarkGray
        Linea.LineWeight = 1.0!
        Linea.X1 = 0
        Linea.X2 = Larghezza
        Linea.Y1 = Alto
        Linea.Y2 = Alto
        Linea.Left = 0
        Linea.Top = Alto
        Linea.Width = Larghezza
        Linea.Height = 0
        Return Linea
    End Function

    ''' <summary>
    ''' Runs Sql on Connessione with the values bound in order to its "?" markers and returns the
    ''' open reader that a report's ReportStart puts in DataSource.
    ''' </summary>
    Public Function LettoreStampa(ByVal Sql As String, ByVal Connessione As OleDb.OleDbConnection, ByVal ParamArray Valori() As Object) As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand(Sql, Connessione)
        Dim i As Integer
        For i = 0 To Valori.Length - 1
            Comando.Parameters.AddWithValue("@P" & i, Valori(i))
        Next
        Return Comando.ExecuteReader()
    End Function

    ''' <summary>Text of a column of the current row ("" for a null or a missing column).</summary>
    Public Function TestoCampoStampa(ByVal Lettore As OleDb.OleDbDataReader, ByVal Campo As String) As String
        Try
            Return Convert.ToString(Lettore(Campo))
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>A stored date as dd/mm/yyyy ("" when it is not a date).</summary>
    Public Function DataPerStampa(ByVal Valore As String) As String
        If IsDate(Valore) Then Return FormatDateTime(CDate(Valore), DateFormat.ShortDate)
        Return ""
    End Function

    ''' <summary>
    ''' Fills the letterhead from the first configuration row, as the other reports' page headers do:
    ''' company name, then address and VAT/fiscal code. Both stay empty when the header is switched off.
    ''' </summary>
    Public Sub IntestazioneAziendaStampa(ByVal RagioneSociale As DataDynamics.ActiveReports.TextBox, ByVal Righe As DataDynamics.ActiveReports.TextBox)
        Dim Lettore As OleDb.OleDbDataReader = LettoreStampa("Select * from TabellaConfigurazioni where indice > 0", ConnessioneDB)
        RagioneSociale.Text = ""
        Righe.Text = ""
        If Lettore.Read() Then
            If Val(TestoCampoStampa(Lettore, "VisualizzaIntestazioneInStampa")) = 1 Then
                RagioneSociale.Text = TestoCampoStampa(Lettore, "RagioneSociale")
                Righe.Text = TestoCampoStampa(Lettore, "Indirizzo") & " - " & TestoCampoStampa(Lettore, "Cap") & " " & TestoCampoStampa(Lettore, "Comune") & " (" & TestoCampoStampa(Lettore, "Provincia") & ")" & vbCrLf _
                    & "P.Iva " & If(g_PIvaConIT, "IT", "") & TestoCampoStampa(Lettore, "PIva") & " - C.F. " & TestoCampoStampa(Lettore, "CodiceFiscale")
            End If
        End If
        Lettore.Close()
    End Sub

End Module
