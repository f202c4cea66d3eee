' Prints an inventory report with ActiveReports. At report start it picks which logo control to
' show and builds a query that joins the inventory header to its rows for the index shown on
' F_Inventario. That query can keep only rows with a positive counted quantity and follows the
' grid's saved sort order; the open reader becomes the report's data source. The header format
' reads the configuration table to lay out the company heading, each detail row formats price and
' quantity, and the footer copies the total value from the form. The shared reader stays open for
' the whole run and is closed at report end.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Public Class StampaInventario
    ''' <summary>
    ''' Query text built during ReportStart and then executed there.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and left open so the report engine can read detail rows from it;
    ''' closed in ReportEnd, which skips the call if ReportStart never reached ExecuteReader.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Runs after the last page: both picture controls are emptied and disposed, then the shared
    ''' data reader is closed.
    ''' </summary>
    Private Sub StampaInventario_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        Logo.Image = Nothing
        Logo.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()
    End Sub
    ''' <summary>
    ''' Runs before any row is read, so the data source and the header field bindings must be set
    ''' here.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        Dim SQL_Comando As OleDb.OleDbCommand
        Dim Colonna As Integer
        ' Error trapping is suspended only around the logo loading: a missing or unreadable logo
        ' file leaves the picture empty instead of stopping the report, and On Error GoTo 0 below
        ' restores normal error handling.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' Only one of the two picture controls gets the image and becomes visible; the other is
        ' hidden.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        On Error GoTo 0

        ' The two tables are listed with a comma and joined through the WHERE clause, both sides
        ' using the same index; for Indice.Text "15" the condition becomes
        ' "TabellaInventario.indice = 15 and TabellaRigheInventario.IndiceInventario = 15". Val
        ' turns non-numeric text into 0.
        sqlString = "Select * FROM TabellaInventario, TabellaRigheInventario"
        'immettiamo nella stringa sql i dati della query dichiarata con Sollerix

        sqlString = sqlString & " Where TabellaInventario.indice = " & Val(F_Inventario.Indice.Text) & " and TabellaRigheInventario.IndiceInventario = " & Val(F_Inventario.Indice.Text)
        ' Excludes rows whose effective quantity is null as well as those at zero or below; the
        ' footer uses the matching total for this mode.
        If F_Inventario.StampaSoloQtaMaggioriDiZero = True Then
            sqlString = sqlString & " and (not isnull(TabellaRigheInventario.QtaEffettiva) and TabellaRigheInventario.QtaEffettiva > 0) "
        End If
        ' Reads the sort column index saved for the form's grid.
        Colonna = CaricaOrdinamentoGriglia("F_Inventario", F_Inventario.Griglia.Name, "Colonna")

        ' For columns 7, 11 and 12 no ORDER BY is added, so rows come in the order the database
        ' returns them.
        If Colonna <> 7 And Colonna <> 11 And Colonna <> 12 Then


            ' The grid column Descrizione is sorted on the field Descrizione255; every other
            ' column is sorted on a field with the same name as the grid column, so those names
            ' must match table fields.
            If F_Inventario.Griglia.Columns.Item(Colonna).Name() = "Descrizione" Then
                sqlString = sqlString & " ORDER BY TabellaRigheInventario.Descrizione255 "

            Else
                sqlString = sqlString & " ORDER BY TabellaRigheInventario." & F_Inventario.Griglia.Columns.Item(Colonna).Name()

            End If
            ' A saved sort direction of 1 appends desc; any other value keeps the default
            ' ascending order.
            If CaricaOrdinamentoGriglia("F_Inventario", F_Inventario.Griglia.Name, "Ordinamento") = 1 Then
                sqlString = sqlString & " desc "
            End If
        End If

        ' In cloud mode the finished query text is passed through TraduciQueryPerSQL before it
        ' runs.
        If g_ArchivioinCloud = True Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If

        SQL_Comando = New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        ' The reader is kept in the field rather than closed here, because the report reads its
        ' rows after this method returns.
        reader = SQL_Comando.ExecuteReader

        Me.DataSource = reader


        ' Header fields bind to table-qualified column names in local mode and to bare names in
        ' cloud mode, so each set must match the column names the reader returns in that mode.
        If g_ArchivioinCloud = False Then
            CodiceInventario.DataField = "TabellaInventario.CodiceInventario"
            TipoInventario.DataField = "TabellaInventario.TipoInventario"
            NumeroInventario.DataField = "TabellaInventario.NumeroInventario"
            DataInventario.DataField = "TabellaInventario.DataInventario"
        Else
            CodiceInventario.DataField = "CodiceInventario"
            TipoInventario.DataField = "TipoInventario"
            NumeroInventario.DataField = "NumeroInventario"
            DataInventario.DataField = "DataInventario"

        End If

    End Sub

    ''' <summary>
    ''' Styles the company heading from the configuration table, using only the first row with a
    ''' positive index.
    ''' </summary>
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format

        Dim SQL_Comando As New OleDb.OleDbCommand
        Dim SQL_Reader As OleDb.OleDbDataReader ' Datareader connesso alla tabella

        ' Overwrites the shared g_Comando text.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

        SQL_Comando.CommandText = g_Comando
        SQL_Comando.Connection = ConnessioneDB

        SQL_Reader = SQL_Comando.ExecuteReader
        ' Reading happens inside Try so that Finally closes the reader on every path, including
        ' the early Exit Sub.
        Try

        If SQL_Reader.HasRows Then
            SQL_Reader.Read()

            ' With the logo off, the heading texts and line move to the left edge at 0.1 to take
            ' its place; with it on, the logo sits at 0.1. Only the Logo control is toggled here.
            If SQL_Reader("VisualizzaLogoInStampa") = 0 Then
                Logo.Visible = False
                Intestazione_RagioneSociale.Left = 0.1
                LineaIntestazione.Left = 0.1
                Intestazione_Riga1.Left = 0.1
                Intestazione_Riga2.Left = 0.1
                Intestazione_Riga3.Left = 0.1
                Intestazione_Riga4.Left = 0.1
                Intestazione_Riga5.Left = 0.1
            Else
                Logo.Left = 0.1
                Logo.Visible = True
            End If


            ' A value of 1 fills the heading texts from the configuration row; any other value
            ' hides every heading control.
            If SQL_Reader("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = SQL_Reader("RagioneSociale")
                ' Builds "Indirizzo - Cap Comune (Provincia) - Nazione" from the row's fields.
                Intestazione_Riga1.Text = SQL_Reader("Indirizzo") & " - " & SQL_Reader("Cap") & " " & SQL_Reader("Comune") & " (" & SQL_Reader("Provincia") & ") - " & SQL_Reader("Nazione")
                ' g_PIvaConIT puts "IT" directly before the VAT number.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & SQL_Reader("PIva") & " - C.F. " & SQL_Reader("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & SQL_Reader("PIva") & " - C.F. " & SQL_Reader("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = SQL_Reader("Riga1")
                Intestazione_Riga4.Text = SQL_Reader("Riga2")
                Intestazione_Riga5.Text = SQL_Reader("Riga3")
            Else


                Intestazione_RagioneSociale.Visible = False
                LineaIntestazione.Visible = False
                Intestazione_Riga1.Visible = False
                Intestazione_Riga2.Visible = False
                Intestazione_Riga3.Visible = False
                Intestazione_Riga4.Visible = False
                Intestazione_Riga5.Visible = False


            End If
        End If
        ' With no configuration row the heading keeps its designer texts.
        If Not SQL_Reader.HasRows Then Exit Sub
        ' When the logo, full-logo and heading flags are all 0, the whole header section is
        ' hidden.
        If SQL_Reader("VisualizzaLogoInStampa") = 0 And SQL_Reader("LogoFull") = 0 And SQL_Reader("VisualizzaIntestazioneInStampa") = 0 Then
            ReportHeader1.Visible = False
        End If

        ' Only the red component is tested for null; a null red gives the default colour RGB (0,
        ' 0, 192) for the line.
        If Not IsDBNull(SQL_Reader("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreLineaIntestazioneR"), SQL_Reader("ColoreLineaIntestazioneG"), SQL_Reader("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If
        If SQL_Reader("VisualizzaIntestazioneInStampa") = 1 Then
            ' The line's visibility comes from VisualizzaLineaInStampa only when the heading is
            ' shown; otherwise it stays hidden as set above.
            LineaIntestazione.Visible = Converti10(SQL_Reader("VisualizzaLineaInStampa"))
        End If
        ' Bold is set first as the fallback; the four checks below replace it for each 0/1
        ' combination of the italic and bold flags, so any other flag value leaves the name in
        ' bold.
        Intestazione_RagioneSociale.Font = New Font(SQL_Reader("FontRagioneSociale").ToString(), SQL_Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If SQL_Reader("RagioneSocialeInCorsivo") = 0 And SQL_Reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(SQL_Reader("FontRagioneSociale").ToString(), SQL_Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If SQL_Reader("RagioneSocialeInCorsivo") = 1 And SQL_Reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(SQL_Reader("FontRagioneSociale").ToString(), SQL_Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If SQL_Reader("RagioneSocialeInCorsivo") = 0 And SQL_Reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(SQL_Reader("FontRagioneSociale").ToString(), SQL_Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If SQL_Reader("RagioneSocialeInCorsivo") = 1 And SQL_Reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(SQL_Reader("FontRagioneSociale").ToString(), SQL_Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' Color.FromArgb raises an error for components outside 0 to 255 or for null values.
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRagioneSocialeR"), SQL_Reader("ColoreRagioneSocialeG"), SQL_Reader("ColoreRagioneSocialeB"))


        ' Regular style is set first; the checks below reapply it or replace it for each 0/1
        ' combination, so values outside 0 and 1 leave the rows regular.
        Intestazione_Riga1.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)


        If SQL_Reader("RigheInCorsivo") = 0 And SQL_Reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

            Intestazione_Riga2.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

            Intestazione_Riga3.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

            Intestazione_Riga4.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

            Intestazione_Riga5.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)


        End If
        If SQL_Reader("RigheInCorsivo") = 1 And SQL_Reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)

            Intestazione_Riga2.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)

        End If
        If SQL_Reader("RigheInCorsivo") = 0 And SQL_Reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)

            Intestazione_Riga2.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)

        End If

        If SQL_Reader("RigheInCorsivo") = 1 And SQL_Reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)

            Intestazione_Riga2.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(SQL_Reader("FontRighe").ToString(), SQL_Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)

        End If

        ' All five rows share one colour from ColoreRigheR, ColoreRigheG and ColoreRigheB.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRigheR"), SQL_Reader("ColoreRigheG"), SQL_Reader("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRigheR"), SQL_Reader("ColoreRigheG"), SQL_Reader("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRigheR"), SQL_Reader("ColoreRigheG"), SQL_Reader("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRigheR"), SQL_Reader("ColoreRigheG"), SQL_Reader("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(SQL_Reader("ColoreRigheR"), SQL_Reader("ColoreRigheG"), SQL_Reader("ColoreRigheB"))



        Finally
            ' Closes only this local reader; the report's data reader stays open until ReportEnd.
            SQL_Reader.Close()
        End Try

    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' A non-zero price is reformatted with g_DecimaliValuta decimals plus a euro sign, so 12.5
        ' with 2 decimals prints as 12.50 €, with separators from the current culture; a zero
        ' price keeps its bound text.
        If ConvertiInNumero(Prezzo.Text) <> 0 Then Prezzo.Text = FormatNumber(ConvertiInNumero(Prezzo.Text), g_DecimaliValuta) & " €"
        ' A zero quantity, including one that ConvertiInNumero reads as zero, prints as blank;
        ' other quantities use g_DecimaliQta decimals.
        If ConvertiInNumero(QtaEffettiva.Text) = 0 Then
            QtaEffettiva.Text = ""
        Else
            QtaEffettiva.Text = FormatNumber(ConvertiInNumero(QtaEffettiva.Text), g_DecimaliQta)
        End If
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format


    End Sub

    ''' <summary>
    ''' The total is copied from the form's label that matches the same quantity filter used in the
    ''' query, so the printed value agrees with the printed rows.
    ''' </summary>
    Private Sub ReportFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooter1.Format
        If F_Inventario.StampaSoloQtaMaggioriDiZero = True Then
            ValoreInventario.Text = "Valore: " & F_Inventario.ValoreArticoliMaggioriDiZero.Text
        Else
            ValoreInventario.Text = "Valore: " & F_Inventario.Valore.Text
        End If

    End Sub
End Class
