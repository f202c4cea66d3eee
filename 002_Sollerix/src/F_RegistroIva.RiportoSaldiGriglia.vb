' Carries the VAT balance shown on the register form forward into the next period's summary row,
' and lets the grid open a row's source document. The two carry-forward handlers work the same
' way. They derive the following month, quarter and year from the form's texts, then look up a
' TabellaRiepilogoIva row for that period. They update that row or insert a new one on the shared
' ConnessioneDB, building the SQL in the shared g_Comando. The year is the only value passed as a
' parameter, and one command serves both the lookup and the write so that the parameter fills
' both. The grid handlers watch the first column, showing a hand cursor there and opening
' F_Documenti on the index held in column 1 through g_IndiceDocumento.
Imports System.Data.OleDb
Imports ActiveReports.Export.Pdf.Section
Imports ActiveReports
Imports ActiveReports.Extensibility

Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the IvaDaVersareACredito amount into SaldoPrecedenteACredito of the next period. A
    ''' zero or negative amount falls into the empty If branch and nothing is written. On an
    ''' existing row only the credit column and Maggiorazione change, and SaldoPrecedenteADebito
    ''' keeps its value.
    ''' </summary>
    Private Sub RiportaCreditoInPeriodoSuccessivo_Click(sender As Object, e As EventArgs) Handles RiportaCreditoInPeriodoSuccessivo.Click

        ' ***** nel periodo successivo gira l'importo sfoggiato in Iva a Credito
        If ConvertiInNumero(IvaDaVersareACredito.Text) <= 0 Then
        Else
            Dim cmd As New OleDbCommand
            Dim MesePeriodoSuccessivo As String = ""
            Dim MesePeriodoPrecedente As String = ""
            Dim Trimestre1 As String = ""
            Dim Trimestre2 As String = ""
            Dim AnnoPeriodoSuccessivo As String = ""
            Dim AnnoPeriodoPrecedente As String = ""
            Dim lettore As OleDbDataReader

            ' ***** Calcola anno e mese successivo

            Select Case ConvertiInStringa(Me.Mese.Text)

                ' Month step: each month maps to the next with the same year, e.g. "Marzo" gives
                ' "Aprile". A month text that matches no case leaves both the next month and the
                ' year empty unless the quarter step fills the year.
                Case "Gennaio"
                    MesePeriodoSuccessivo = "Febbraio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' mese successivo l'anno non cambia

                Case "Febbraio"
                    MesePeriodoSuccessivo = "Marzo"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Marzo"
                    MesePeriodoSuccessivo = "Aprile"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Aprile"
                    MesePeriodoSuccessivo = "Maggio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Maggio"
                    MesePeriodoSuccessivo = "Giugno"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Giugno"
                    MesePeriodoSuccessivo = "Luglio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Luglio"
                    MesePeriodoSuccessivo = "Agosto"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Agosto"
                    MesePeriodoSuccessivo = "Settembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Settembre"
                    MesePeriodoSuccessivo = "Ottobre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Ottobre"
                    MesePeriodoSuccessivo = "Novembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Novembre"
                    MesePeriodoSuccessivo = "Dicembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Dicembre"
                    MesePeriodoSuccessivo = "Gennaio"
                    ' Val reads the year number and the sum is converted back to a string on
                    ' assignment, so "Dicembre" of year N gives "Gennaio" of N+1.
                    AnnoPeriodoSuccessivo = Val(Me.Anno.Text) + 1  ' primo mese anno successivo

            End Select

            ' ************** Calcola trimestre successivo

            Select Case ConvertiInStringa(Me.Trimestre.Text)

                ' This runs after the month step whatever the mode is. Outside monthly mode a
                ' recognised quarter therefore sets the year last, overriding the month's year.
                ' Unmatched text leaves Trimestre1 empty.
                Case "1° Trimestre"
                    Trimestre1 = "2° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "2° Trimestre"
                    Trimestre1 = "3° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "3° Trimestre"
                    Trimestre1 = "4° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "4° Trimestre"
                    Trimestre1 = "1° Trimestre"
                    ' Example: "4° Trimestre" in quarterly mode gives "1° Trimestre" of year N+1.
                    ' In monthly mode the year stays what the month step chose, so "Ottobre" keeps
                    ' year N even though the quarter wraps.
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Val(Me.Anno.Text) + 1)

            End Select

            ' ******** Cerca se esiste i periodo successivo con tempo mensile o trimestrale
            If Me.Trimestrale.Checked = True Then

                ' Ricerca se esiste il trimestre
                g_Comando = "Select Indice FROM TabellaRiepilogoIva " & _
                       "where Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & _
                       " and Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & _
                       "  and Trimestre = '" & ConvertiInStringa(Trimestre1) & "'" & _
                       " and Anno = ? "
            End If

            ' Assigned after the quarterly query, so with both boxes checked the monthly lookup is
            ' the one run. Both queries also filter on the two flags, so monthly and quarterly
            ' rows for the same period are kept apart.
            If Me.Mensile.Checked = True Then

                ' Ricerca se esiste il mese
                g_Comando = "Select Indice FROM TabellaRiepilogoIva " & _
                           "where Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & _
                           " and Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & _
                           "  and Mese = '" & ConvertiInStringa(MesePeriodoSuccessivo) & "'" & _
                           " and Anno = ? "

            End If

            ' OleDb binds parameters by position, not by name, so this value fills the single "?"
            ' of the lookup. It stays in cmd.Parameters and also fills the single "?" of the later
            ' UPDATE or INSERT. Adding another "?" to any of these statements needs another
            ' parameter in the matching order.
            cmd.Parameters.AddWithValue("@Anno", ConvertiInStringa(AnnoPeriodoSuccessivo))
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            ' ExecuteReader needs ConnessioneDB to be open already, because this handler neither
            ' opens nor closes it.
            lettore = cmd.ExecuteReader()

            ' Se ha trovato già il periodo successivo imposta l'update altrimenti un insert
            If lettore.HasRows Then

                ' Positions on the first match only, so if duplicate rows exist for the period,
                ' only that one row is updated.
                lettore.Read()
                g_Comando = "UPDATE TabellaRiepilogoIva SET "
                g_Comando = g_Comando & "Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & ", "
                g_Comando = g_Comando & "Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & ", "
                g_Comando = g_Comando & "Mese = '" & ConvertiInStringa(MesePeriodoSuccessivo) & "', "
                g_Comando = g_Comando & "Trimestre = '" & ConvertiInStringa(Trimestre1) & "', "
                g_Comando = g_Comando & "Anno = ?, "
                ' Str always writes a period as decimal separator whatever the regional settings,
                ' so an amount of 1234.5 reaches the SQL as " 1234.5" and not with a comma. The
                ' leading space Str adds to non-negative numbers does no harm inside the
                ' statement.
                g_Comando = g_Comando & "SaldoPrecedenteACredito = " & Str(ConvertiInNumero(Me.IvaDaVersareACredito.Text)) & ", "
                g_Comando = g_Comando & "Maggiorazione = " & Str(ConvertiInNumero(Me.Maggiorazione.Text)) & " "
                ' Indice is read from the still-open reader, so the reader must not be closed
                ' before this line.
                g_Comando = g_Comando & "WHERE Indice = " & lettore.Item("Indice") & " "

            Else

                ' New row: the credit goes into SaldoPrecedenteACredito, while AccontoGiaVersato,
                ' SaldoPrecedenteADebito and Maggiorazione start at 0. The update branch instead
                ' copies Maggiorazione from the form.
                g_Comando = "INSERT INTO TabellaRiepilogoIva (Mensile, Trimestrale, Mese, Trimestre, Anno, AccontoGiaVersato, " & _
                    "SaldoPrecedenteADebito, SaldoPrecedenteACredito, Maggiorazione) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & ConvertiTrueFalse(Me.Mensile.Checked) & ", "
                g_Comando = g_Comando & "" & ConvertiTrueFalse(Me.Trimestrale.Checked) & ", "
                g_Comando = g_Comando & "'" & ConvertiInStringa(MesePeriodoSuccessivo) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Trimestre1) & "', "
                g_Comando = g_Comando & "?, "
                g_Comando = g_Comando & "0, " ' AccontoGiaVersato
                g_Comando = g_Comando & "0, " ' SaldoADebito
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Me.IvaDaVersareACredito.Text)) & ", " ' SaldoACredito
                g_Comando = g_Comando & "0" ' Maggiorazione
                g_Comando = g_Comando & ")"

            End If

            ' The same command produced the reader, and a command can't execute again while its
            ' reader is open, so the reader is closed before ExecuteNonQuery.
            lettore.Close()
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' The message repeats the text box exactly as typed, not the converted number that was
            ' written.
            MsgBox("L'importo di " & Me.IvaDaVersareACredito.Text & " è stato inserito nel periodo successivo come ""Saldo periodo precedente"" (a credito)", MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Mirror of the credit handler that writes IvaDaVersareADebito into SaldoPrecedenteADebito.
    ''' The period calculation, lookup and parameter reuse are the same, so a change to one handler
    ''' usually needs the same change in the other.
    ''' </summary>
    Private Sub RiportaDebitoInPeriodoSuccessivo_Click(sender As Object, e As EventArgs) Handles RiportaDebitoInPeriodoSuccessivo.Click

        ' ***** nel periodo successivo gira l'importo sfoggiato in Iva a Debito
        If ConvertiInNumero(IvaDaVersareADebito.Text) <= 0 Then
        Else
            Dim cmd As New OleDbCommand
            Dim MesePeriodoSuccessivo As String = ""
            Dim MesePeriodoPrecedente As String = ""
            Dim Trimestre1 As String = ""
            Dim Trimestre2 As String = ""
            Dim AnnoPeriodoSuccessivo As String = ""
            Dim AnnoPeriodoPrecedente As String = ""
            Dim lettore As OleDbDataReader

            ' ***** Calcola anno e mese successivo

            Select Case ConvertiInStringa(Me.Mese.Text)

                Case "Gennaio"
                    MesePeriodoSuccessivo = "Febbraio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' mese successivo l'anno non cambia

                Case "Febbraio"
                    MesePeriodoSuccessivo = "Marzo"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Marzo"
                    MesePeriodoSuccessivo = "Aprile"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Aprile"
                    MesePeriodoSuccessivo = "Maggio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Maggio"
                    MesePeriodoSuccessivo = "Giugno"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Giugno"
                    MesePeriodoSuccessivo = "Luglio"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Luglio"
                    MesePeriodoSuccessivo = "Agosto"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Agosto"
                    MesePeriodoSuccessivo = "Settembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Settembre"
                    MesePeriodoSuccessivo = "Ottobre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Ottobre"
                    MesePeriodoSuccessivo = "Novembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Novembre"
                    MesePeriodoSuccessivo = "Dicembre"
                    AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text)

                Case "Dicembre"
                    MesePeriodoSuccessivo = "Gennaio"
                    AnnoPeriodoSuccessivo = Val(Me.Anno.Text) + 1  ' primo mese anno successivo

            End Select

            ' ************** Calcola trimestre successivo

            Select Case ConvertiInStringa(Me.Trimestre.Text)

                ' As in the credit handler, a recognised quarter outside monthly mode sets the
                ' year after the month step, e.g. "2° Trimestre" gives "3° Trimestre" with the
                ' year unchanged.
                Case "1° Trimestre"
                    Trimestre1 = "2° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "2° Trimestre"
                    Trimestre1 = "3° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "3° Trimestre"
                    Trimestre1 = "4° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Me.Anno.Text) ' trimestre successivo l'anno non cambia

                Case "4° Trimestre"
                    Trimestre1 = "1° Trimestre"
                    If Not Me.Mensile.Checked Then AnnoPeriodoSuccessivo = ConvertiInStringa(Val(Me.Anno.Text) + 1)

            End Select

            ' ******** Cerca se esiste i periodo successivo con tempo mensile o trimestrale
            If Me.Trimestrale.Checked = True Then

                ' Ricerca se esiste il trimestre
                g_Comando = "Select Indice FROM TabellaRiepilogoIva " & _
                       "where Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & _
                       " and Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & _
                       "  and Trimestre = '" & ConvertiInStringa(Trimestre1) & "'" & _
                       " and Anno = ? "
            End If

            If Me.Mensile.Checked = True Then

                ' Ricerca se esiste il mese
                g_Comando = "Select Indice FROM TabellaRiepilogoIva " & _
                           "where Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & _
                           " and Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & _
                           "  and Mese = '" & ConvertiInStringa(MesePeriodoSuccessivo) & "'" & _
                           " and Anno = ? "

            End If

            ' Same positional parameter, shared by the lookup and by the UPDATE or INSERT built
            ' below.
            cmd.Parameters.AddWithValue("@Anno", ConvertiInStringa(AnnoPeriodoSuccessivo))
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            lettore = cmd.ExecuteReader()

            ' Se ha trovato già il periodo successivo imposta l'update altrimenti un insert
            If lettore.HasRows Then

                lettore.Read()
                g_Comando = "UPDATE TabellaRiepilogoIva SET "
                g_Comando = g_Comando & "Mensile = " & ConvertiTrueFalse(Me.Mensile.Checked) & ", "
                g_Comando = g_Comando & "Trimestrale = " & ConvertiTrueFalse(Me.Trimestrale.Checked) & ", "
                g_Comando = g_Comando & "Mese = '" & ConvertiInStringa(MesePeriodoSuccessivo) & "', "
                g_Comando = g_Comando & "Trimestre = '" & ConvertiInStringa(Trimestre1) & "', "
                g_Comando = g_Comando & "Anno = ?, "
                ' Only the debit column and Maggiorazione change, so an existing
                ' SaldoPrecedenteACredito in the next period is kept.
                g_Comando = g_Comando & "SaldoPrecedenteADebito = " & Str(ConvertiInNumero(Me.IvaDaVersareADebito.Text)) & ", "
                g_Comando = g_Comando & "Maggiorazione = " & Str(ConvertiInNumero(Me.Maggiorazione.Text)) & " "
                g_Comando = g_Comando & "WHERE Indice = " & lettore.Item("Indice") & " "

            Else

                g_Comando = "INSERT INTO TabellaRiepilogoIva (Mensile, Trimestrale, Mese, Trimestre, Anno, AccontoGiaVersato, " & _
                    "SaldoPrecedenteADebito, SaldoPrecedenteACredito, Maggiorazione) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & ConvertiTrueFalse(Me.Mensile.Checked) & ", "
                g_Comando = g_Comando & "" & ConvertiTrueFalse(Me.Trimestrale.Checked) & ", "
                g_Comando = g_Comando & "'" & ConvertiInStringa(MesePeriodoSuccessivo) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Trimestre1) & "', "
                g_Comando = g_Comando & "?, "
                g_Comando = g_Comando & "0, " ' AccontoGiaVersato
                ' A debit of 250.5 is written here as " 250.5", with the credit column set to 0.
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Me.IvaDaVersareADebito.Text)) & ", " ' SaldoADebito
                g_Comando = g_Comando & "0, " ' SaldoACredito
                g_Comando = g_Comando & "0" ' Maggiorazione
                g_Comando = g_Comando & ")"

            End If

            ' Same ordering rule as in the credit handler: the reader is closed before cmd runs
            ' again.
            lettore.Close()
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            MsgBox("L'importo di " & Me.IvaDaVersareADebito.Text & " è stato inserito nel periodo successivo come ""Saldo periodo precedente"" (a debito)", MsgBoxStyle.Information)

        End If


    End Sub

    ''' <summary>
    ''' Opens the document behind a row, but only when the current cell is in column 0.
    ''' </summary>
    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click

        ' ********** Apri il documento di origine
        If Griglia.CurrentCellAddress.X = 0 Then    ' Se hai cliccato sulla prima colonna

            ' Val reads the leading digits of column 1 and gives 0 for empty or non-numeric text,
            ' so rows without a document index do nothing. "123abc" gives 123.
            If Not Val(Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue) = 0 Then

                If MsgBox("Aprire il documento?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                    Me.Cursor = Cursors.WaitCursor
                    ' CLng turns Val's Double into the Long index, e.g. "123" becomes 123.
                    g_IndiceDocumento = CLng(Val(Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue))
                    ' Close comes before Show so an already open F_Documenti is not just brought
                    ' to the front as it is. A closed form is disposed, and My.Forms hands out a
                    ' new instance on the next access, after g_IndiceDocumento is already set.
                    My.Forms.F_Documenti.Close()
                    My.Forms.F_Documenti.Show()
                    Me.Cursor = Cursors.Default

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets the cursor whenever the pointer leaves any cell, so a hand set over column 0 doesn't
    ''' linger.
    ''' </summary>
    Private Sub Griglia_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove

        ' Over the header row e.RowIndex is -1 and Rows(-1) throws, and On Error Resume Next
        ' swallows such errors instead of showing them to the user.
        On Error Resume Next

        ' ********* Freccia manina sulla prima colonna (documenti)
        If e.ColumnIndex = 0 Then

            ' Shows the hand for any non-empty column 1 text, even text where Val gives 0 and a
            ' click does nothing. The comparison of the Object value with "" relies on late
            ' binding.
            If Griglia.Rows(e.RowIndex).Cells(1).FormattedValue <> "" Then

                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
        Else
            Me.Cursor = Cursors.Default
        End If

        On Error GoTo 0

    End Sub

End Class
