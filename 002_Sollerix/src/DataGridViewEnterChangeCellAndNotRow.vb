''' <summary>
''' DataGridView whose Enter and arrow keys move between cells by rules chosen from the grid's Name.
''' Grids with other names only move up.
''' </summary>
Public Class DataGridViewEnterChangeCellAndNotRow

    ''' <summary>
    ''' EditOnEnter puts each cell into edit mode as soon as it becomes current, so every move below
    ''' lands ready for typing.
    ''' </summary>
    Public Sub New()

        ' Modify EditMode to behave one way.

        Me.EditMode = DataGridViewEditMode.EditOnEnter

    End Sub

    ''' <summary>
    ''' The text typed into the empty new row, as the grid validates it.
    ''' </summary>
    Private TestoRigaNuova As String = ""

    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        TestoRigaNuova = If(e.RowIndex = NewRowIndex, Convert.ToString(e.FormattedValue), "")
        MyBase.OnCellValidating(e)
    End Sub

    ''' <summary>
    ''' Mono adds the new row only after CellEndEdit, and until then its cells read as empty: the
    ''' code typed there would find no text. When text was typed in it, the event is raised once
    ''' the row has been added, as Windows raises it with the text in the cell; the cell the grid
    ''' has moved to meanwhile then shows what the event wrote in it.
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        Dim Testo As String = TestoRigaNuova
        TestoRigaNuova = ""
        If AllowUserToAddRows AndAlso e.RowIndex = NewRowIndex AndAlso Testo <> "" AndAlso IsHandleCreated Then
            BeginInvoke(New Action(Sub()
                                       MyBase.OnCellEndEdit(e)
                                       RefreshEdit()
                                   End Sub))
        Else
            MyBase.OnCellEndEdit(e)
        End If
    End Sub

    ''' <summary>
    ''' Mono makes the first row added to a grid with no current cell the current one and opens it
    ''' for editing: the values the code then writes into that row would be overwritten by the
    ''' empty editor when the edit ends. That edit, of a row just added and not yet typed in, is
    ''' dropped.
    ''' </summary>
    Protected Overrides Sub OnRowsAdded(ByVal e As DataGridViewRowsAddedEventArgs)
        MyBase.OnRowsAdded(e)
        If IsCurrentCellInEditMode AndAlso Not IsCurrentCellDirty AndAlso CurrentCellAddress.Y <> NewRowIndex _
            AndAlso CurrentCellAddress.Y >= e.RowIndex AndAlso CurrentCellAddress.Y < e.RowIndex + e.RowCount Then
            CancelEdit()
        End If
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean

        ' Handle the ENTER key as if it were an 
        ' arrow key. Note that this code handles only 
        ' the ENTER key as a dialog key, not as a WM_KEYDOWN 
        ' message.
        If keyData = Keys.Enter Then
            MoveToNextCell("Destra")
            Return True
        End If

        ' Tab is consumed without moving, so it neither changes cell nor leaves the grid.
        If keyData = Keys.Tab Then
            Return True
        End If

        Return MyBase.ProcessDialogKey(keyData)

    End Function

    ''' <summary>
    ''' Mono gives the Enter typed in a cell being edited to the editing box and lets the grid only
    ''' preview it, never through ProcessDialogKey: the edit would never end. Enter moves on as above.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
        If m.Msg = &H100 AndAlso m.WParam.ToInt32() = Keys.Enter AndAlso ModifierKeys = Keys.None AndAlso IsCurrentCellInEditMode Then
            Return ProcessDialogKey(Keys.Enter)
        End If
        Return MyBase.ProcessKeyPreview(m)
    End Function

    'Sposta la cella successiva a sinistra, destra, su, giu.
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean

        ' KeyData includes modifiers, so Shift or Ctrl with these keys falls to Case Else.
        Select Case e.KeyData
            Case Keys.Enter
                MoveToNextCell("Destra")
                Return True
            Case Keys.Right
                MoveToNextCell("Destra")
                Return True
            Case Keys.Down
                MoveToNextCell("Giu")
                Return True
            Case Keys.Up
                MoveToNextCell("Su")
                Return True
            Case Keys.Left
                MoveToNextCell("Sinistra")
                Return True
            Case Else
                Return MyBase.ProcessDataGridViewKey(e)
        End Select

    End Function

    ''' <summary>
    ''' Moves from the current cell in direction Dove, which is "Destra", "Giu", "Su" or "Sinistra".
    ''' Calls go to MyBase.ProcessDataGridViewKey so the override above is not re-entered. Each Home
    ''' then Down pair wraps to the first cell of the next row.
    ''' </summary>
    Private Sub MoveToNextCell(ByVal Dove As String)

        If CurrentCell Is Nothing Then Exit Sub

        Dim NumeroColonnaTMP As Integer = CurrentCell.ColumnIndex
        Dim NumeroRigaTMP As Integer = CurrentCell.RowIndex

        If Dove = "Destra" Then
            If Me.Name = "Righe" Then
                ' Column 9 or 17 wraps to the next row except on the last row. Column 18 never
                ' moves right, and column 9 on the last row stays put. Column 17 on the last row
                ' steps to 18.
                If (NumeroColonnaTMP = 9 Or NumeroColonnaTMP = 17) AndAlso NumeroRigaTMP <> RowCount - 1 Then
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                Else
                    If NumeroColonnaTMP <> 9 And NumeroColonnaTMP <> 18 Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                End If
            End If

            If Me.Name = "RigheAssistenza" Or Me.Name = "RigheCreazioneMultiplaDocumenti" Then
                If NumeroColonnaTMP = 7 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                Else
                    If NumeroColonnaTMP < 7 Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                    ' Beyond column 7 the wrap happens without the last-row check.
                    If NumeroColonnaTMP > 7 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                End If
            End If

            If Me.Name = "GrigliaSpostamento" Then
                If NumeroColonnaTMP = 5 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        ' Both this wrap and the Giu move need a non-empty first cell. In VB a
                        ' Nothing value equals "", so an unset cell also blocks the move.
                        If Rows(CurrentRow.Index).Cells(0).Value <> "" Then
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                        End If
                    End If
                Else
                    If NumeroColonnaTMP <> 5 Then
                        ' From column 0 three Right steps are taken, landing three visible columns
                        ' further on. Sinistra from column 3 mirrors this.
                        If NumeroColonnaTMP <> 0 Then
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                        Else
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                            MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                        End If
                    End If
                End If
            End If


            If Me.Name = "GrigliaContribuisci" Then
                If NumeroColonnaTMP = 3 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                Else
                    If NumeroColonnaTMP <> 3 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                    End If
                End If
            End If

            If Me.Name = "GrigliaEvasioneArticoli" Then
                ' Only column 9 acts here: it moves down in the same column, without Home. Other
                ' columns do not move right, and Sinistra does nothing for this grid.
                If NumeroColonnaTMP = 9 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                End If
            End If

            If Me.Name = "GrigliaStampaEtichette" Then
                If NumeroColonnaTMP = 7 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                Else
                    If NumeroColonnaTMP <> 7 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                    End If
                End If
            End If

            If Me.Name = "GrigliaEtichette" Then
                If NumeroColonnaTMP = 6 Then
                    If NumeroRigaTMP < RowCount - 1 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Home))
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
                    End If
                Else
                    If NumeroColonnaTMP <> 6 Then
                        MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Right))
                    End If
                End If
            End If

        End If

        If Dove = "Giu" Then
            If Me.Name = "Righe" Or Me.Name = "RigheAssistenza" Or Me.Name = "RigheCreazioneMultiplaDocumenti" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
            If Me.Name = "GrigliaSpostamento" Then
                If Rows(CurrentRow.Index).Cells(0).Value <> "" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
            End If
            If Me.Name = "GrigliaContribuisci" Then
                If Rows(CurrentRow.Index).Cells(0).Value <> "" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
            End If
            If Me.Name = "GrigliaEvasioneArticoli" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
            If Me.Name = "GrigliaStampaEtichette" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
            If Me.Name = "GrigliaEtichette" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Down))
        End If

        ' Up is applied for every grid, whatever its name.
        If Dove = "Su" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Up))

        If Dove = "Sinistra" Then
            If Me.Name = "Righe" Or Me.Name = "RigheAssistenza" Or Me.Name = "RigheCreazioneMultiplaDocumenti" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
            If Me.Name = "GrigliaSpostamento" Then
                If NumeroColonnaTMP = 3 Then
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
                Else
                    MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
                End If
            End If
            If Me.Name = "GrigliaContribuisci" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
            If Me.Name = "GrigliaStampaEtichette" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
            If Me.Name = "GrigliaEtichette" Then MyBase.ProcessDataGridViewKey(New KeyEventArgs(Keys.Left))
        End If

    End Sub

End Class
