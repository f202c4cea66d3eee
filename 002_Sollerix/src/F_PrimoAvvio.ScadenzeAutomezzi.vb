' Fills GrigliaScadenzeAutomezziAziendali with the Assicurazione, Bollo and Revisione deadlines of
' each vehicle row read from TabellaAutomezziAziendali, adding one grid row for each enabled
' deadline that is judged expired, falls in the current month, or falls in the next month. The
' single method first empties the grid, creates its columns through
' DimensionaGrigliaScadenzeAutomezziAziendali when none exist, and then reads the table through
' the shared ConnessioneDB. Each added row has its date cell coloured red, orange or green by
' category and is banded by a running counter. Afterwards the TabPageAutomezzi image and caption
' are set from whether any red or orange row was added. The method reads the shared
' AggiornareContenutiGroupBoxInfoAvvio and g_ArchivioinCloud and overwrites g_Comando with its
' query.
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes no arguments and returns nothing; its results are the grid contents and the state of
    ''' the TabPageAutomezzi tab.
    ''' </summary>
    Public Sub InserisciScadenzeAutomezziAziendali()

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim Data1 As Date
        Dim Data2 As Date
        ' Counts the rows added so far. Because the grid is emptied first, it equals the index of
        ' the row just appended, which is why Rows(Contatore) addresses that row when banding.
        ' Green rows are counted too, so banding alternates across all three categories.
        Dim Contatore As Integer = 0
        ' Only red (expired) and orange (current month) rows set this flag. Green next-month rows
        ' leave it False, so a grid holding only green rows still gets the tab without its image.
        Dim ScadenzeInseriteInGriglia As Boolean = False

        ' When this flag is False the method returns at once, and the grid and the tab stay
        ' exactly as they were.
        If AggiornareContenutiGroupBoxInfoAvvio = False Then Exit Sub

        ' Any failure while unbinding, emptying or repainting the grid is ignored, and loading
        ' carries on.
        On Error Resume Next
        GrigliaScadenzeAutomezziAziendali.DataSource = Nothing
        GrigliaScadenzeAutomezziAziendali.RowCount = 0
        GrigliaScadenzeAutomezziAziendali.Refresh()
        On Error GoTo 0

        ' Columns are created only on the first call, and later calls reuse them. The cell writes
        ' below go by position: 0 Indice, 1 date text, 2 deadline type, 3 Descrizione, 4 Targa.
        If GrigliaScadenzeAutomezziAziendali.ColumnCount = 0 Then
            DimensionaGrigliaScadenzeAutomezziAziendali()
        End If

        ' Sorting by Descrizione groups each vehicle's rows together. Within one vehicle, its rows
        ' always follow the order Assicurazione, Bollo, Revisione.
        g_Comando = "Select * From TabellaAutomezziAziendali ORDER BY Descrizione "

        ' For the cloud archive, the query text is passed through TraduciQueryPerSQL before it is
        ' used.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        ' The method neither opens nor closes ConnessioneDB. It only opens and closes the reader.
        Comando.Connection = ConnessioneDB

        ' The reader is opened while On Error GoTo 0 is in force. A failing query therefore raises
        ' straight to the caller, and there is no reader left to close.
        Lettore = Comando.ExecuteReader
        ' From here until the loop ends, any runtime error jumps to ChiudiLettore. An example is a
        ' null or unparsable date in a column whose deadline is enabled.
        On Error GoTo ChiudiLettore

        If Lettore.HasRows Then
            Do While Lettore.Read

                ' A null enable flag skips this deadline entirely. Only the value 1 enables it;
                ' any other value skips it the same way.
                If IsDBNull(Lettore("AbilitaScadenzaAssicurazione")) = False Then
                    If Lettore("AbilitaScadenzaAssicurazione") = 1 Then 'Controllo se la scadenza è abilitata
                        ' DateValue keeps only the date part, and the comparison below uses
                        ' Data2.Date, so the time of day plays no part. A deadline falling today
                        ' is not expired and goes on to the current-month test instead.
                        Data1 = DateValue(CStr(Lettore("ScadenzaAssicurazione"))) 'Assegno la data da controllare alla variabile
                        Data2 = Now

                        If Data1 < Data2.Date Then 'Se la data da controllare è minore della data di oggi (quindi è scaduta ma non è operativa) 
                            GrigliaScadenzeAutomezziAziendali.Rows.Add()
                            ' Each write targets RowCount - 1, which is the row that Rows.Add has
                            ' just appended at the end.
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                            ' The text is the day as two digits, the month from
                            ' ConvertiMeseInStringa and the year, joined by " / ". For example, 5
                            ' March 2024 gives 05, then the text returned for month 3, then 2024.
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = Format(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Day, "00") & " / " & ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Year
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Assicurazione"
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                            ' Only the date cell is coloured: red for expired, orange for the
                            ' current month, green for the next month.
                            GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(192, 0, 0)
                            ' Odd counter values give the row a WhiteSmoke background. The 2nd,
                            ' 4th and 6th rows added (Contatore 1, 3, 5) are banded; the others
                            ' keep the grid's default.
                            If Contatore Mod 2 <> 0 Then
                                GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                            End If
                            Contatore = Contatore + 1
                            ScadenzeInseriteInGriglia = True
                        Else
                            ' This test is reached only when the date is today or later, so it
                            ' catches the rest of the current month. For example, on 15 March 2024
                            ' a deadline of 20 March 2024 gives an orange row, while 10 March 2024
                            ' was already made red above.
                            If DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Month = Now.Month And DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Year = Now.Year Then
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = Format(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Day, "00") & " / " & ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Assicurazione"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(255, 128, 0)
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                                ScadenzeInseriteInGriglia = True
                            ElseIf DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Month = Now.AddMonths(1).Month And DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Year = Now.AddMonths(1).Year Then 'Se il mese della scadenza è uguale al mese corrente + 1 allora eseguo la parte sotto
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = Format(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Day, "00") & " / " & ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaAssicurazione"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Assicurazione"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.Green
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                            End If
                        End If
                    End If
                End If

                ' The three deadline blocks run one after another for the same reader row, so one
                ' vehicle can add up to three grid rows.
                If IsDBNull(Lettore("AbilitaScadenzaBollo")) = False Then
                    If Lettore("AbilitaScadenzaBollo") = 1 Then 'Controllo se la scadenza è abilitata
                        ' For Bollo, the expired test is handed to BolloRevisioneScaduta, which
                        ' receives only the month and year. The day of the stored date plays no
                        ' part in this branch or in the two branches that follow.
                        If BolloRevisioneScaduta(DateValue(CStr(Lettore("ScadenzaBollo"))).Month, DateValue(CStr(Lettore("ScadenzaBollo"))).Year) Then 'Se la data da controllare è minore della data di oggi (quindi è scaduta ma non è operativa) 
                            GrigliaScadenzeAutomezziAziendali.Rows.Add()
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                            ' Unlike Assicurazione, this text has no day, only the month from
                            ' ConvertiMeseInStringa and the year.
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaBollo"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaBollo"))).Year
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Bollo"
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                            GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(192, 0, 0)
                            If Contatore Mod 2 <> 0 Then
                                GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                            End If
                            Contatore = Contatore + 1
                            ScadenzeInseriteInGriglia = True
                        Else
                            ' When BolloRevisioneScaduta returns False, the same current-month and
                            ' next-month tests used for Assicurazione choose orange or green. Any
                            ' later date adds nothing.
                            If DateValue(CStr(Lettore("ScadenzaBollo"))).Month = Now.Month And DateValue(CStr(Lettore("ScadenzaBollo"))).Year = Now.Year Then
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaBollo"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaBollo"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Bollo"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(255, 128, 0)
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                                ScadenzeInseriteInGriglia = True
                            ElseIf DateValue(CStr(Lettore("ScadenzaBollo"))).Month = Now.AddMonths(1).Month And DateValue(CStr(Lettore("ScadenzaBollo"))).Year = Now.AddMonths(1).Year Then 'Se il mese della scadenza è uguale al mese corrente + 1 allora eseguo la parte sotto
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaBollo"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaBollo"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Bollo"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.Green
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                            End If
                        End If
                    End If
                End If

                ' Revisione repeats the Bollo logic, using its own enable flag and date column,
                ' and the same colours and flag handling.
                If IsDBNull(Lettore("AbilitaScadenzaRevisione")) = False Then
                    If Lettore("AbilitaScadenzaRevisione") = 1 Then 'Controllo se la scadenza è abilitata
                        If BolloRevisioneScaduta(DateValue(CStr(Lettore("ScadenzaRevisione"))).Month, DateValue(CStr(Lettore("ScadenzaRevisione"))).Year) Then 'Se la data da controllare è minore della data di oggi (quindi è scaduta ma non è operativa) 
                            GrigliaScadenzeAutomezziAziendali.Rows.Add()
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaRevisione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaRevisione"))).Year
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Revisione"
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                            GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                            GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(192, 0, 0)
                            If Contatore Mod 2 <> 0 Then
                                GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                            End If
                            Contatore = Contatore + 1
                            ScadenzeInseriteInGriglia = True
                        Else
                            If DateValue(CStr(Lettore("ScadenzaRevisione"))).Month = Now.Month And DateValue(CStr(Lettore("ScadenzaRevisione"))).Year = Now.Year Then
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaRevisione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaRevisione"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Revisione"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.FromArgb(255, 128, 0)
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                                ScadenzeInseriteInGriglia = True
                            ElseIf DateValue(CStr(Lettore("ScadenzaRevisione"))).Month = Now.AddMonths(1).Month And DateValue(CStr(Lettore("ScadenzaRevisione"))).Year = Now.AddMonths(1).Year Then 'Se il mese della scadenza è uguale al mese corrente + 1 allora eseguo la parte sotto
                                GrigliaScadenzeAutomezziAziendali.Rows.Add()
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(0).Value = Lettore("Indice")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(1).Value = ConvertiMeseInStringa(DateValue(CStr(Lettore("ScadenzaRevisione"))).Month) & " / " & DateValue(CStr(Lettore("ScadenzaRevisione"))).Year
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(2).Value = "Revisione"
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(3).Value = Lettore("Descrizione")
                                GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.RowCount - 1).Cells(4).Value = Lettore("Targa")
                                GrigliaScadenzeAutomezziAziendali.Item(1, GrigliaScadenzeAutomezziAziendali.RowCount - 1).Style.ForeColor = Color.Green
                                If Contatore Mod 2 <> 0 Then
                                    GrigliaScadenzeAutomezziAziendali.Rows(Contatore).DefaultCellStyle.BackColor = Color.WhiteSmoke
                                End If
                                Contatore = Contatore + 1
                            End If
                        End If
                    End If
                End If
            Loop
        End If
        ' Error handling returns to the default before the reader is closed. A failure in Close or
        ' in the tab updates below then reaches the caller directly instead of going to
        ' ChiudiLettore.
        On Error GoTo 0
        Lettore.Close()

        ' Image 0 is shown when at least one red or orange row exists, and ImageIndex -1 removes
        ' the image otherwise. The two captions differ only in their leading spaces.
        If ScadenzeInseriteInGriglia = True Then
            PanelInfo.TabPages("TabPageAutomezzi").ImageIndex = 0
            PanelInfo.TabPages("TabPageAutomezzi").Text = "  Automezzi      "
        Else
            PanelInfo.TabPages("TabPageAutomezzi").ImageIndex = -1
            PanelInfo.TabPages("TabPageAutomezzi").Text = "      Automezzi      "
        End If

        On Error Resume Next
        ' With more than two rows, the grid scrolls so the second-to-last row is at the top. For
        ' example, 5 rows set the first displayed index to 3, which leaves rows 3 and 4 in view.
        ' Any error here is ignored.
        If GrigliaScadenzeAutomezziAziendali.RowCount > 2 Then GrigliaScadenzeAutomezziAziendali.FirstDisplayedScrollingRowIndex = GrigliaScadenzeAutomezziAziendali.RowCount - 2
        On Error GoTo 0
        ' Exit Sub keeps the normal path from falling through into the handler below.
        Exit Sub

ChiudiLettore:
        ' An error while reading closes the reader, then passes the error on to the caller.
        Dim ErroreLettura As Exception = Err.GetException()
        ' On this path the rows added before the error stay in the grid, and the tab image and
        ' caption are not updated.
        Lettore.Close()
        Throw ErroreLettura

    End Sub


End Class
