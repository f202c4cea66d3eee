' Stand-in for System.Windows.Forms.DataGridViewCheckBoxColumn as .NET has it. Mono's check box cell
' draws a tick only for a Boolean (or CheckState) value and gives the raw value as its FormattedValue;
' .NET turns the numbers 1/0 that the program's tick columns hold into True/False for both. The
' program's New DataGridViewCheckBoxColumn finds this class first (it lies in the root namespace): its
' cells format and draw a stored number as .NET does, and their Value stays the stored number.

Public Class DataGridViewCheckBoxColumn
    Inherits System.Windows.Forms.DataGridViewCheckBoxColumn

    Public Sub New()
        CellTemplate = New CellaSpunta()
    End Sub

    Private Class CellaSpunta
        Inherits DataGridViewCheckBoxCell

        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
            valueTypeConverter As ComponentModel.TypeConverter, formattedValueTypeConverter As ComponentModel.TypeConverter,
            context As DataGridViewDataErrorContexts) As Object
            If Not TypeOf value Is Boolean AndAlso IsNumeric(value) Then value = CBool(value)
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function

        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
            elementState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String,
            cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
            ' A number is drawn here from its formatted value; Mono draws Booleans and a cell being edited.
            Dim Numero As Boolean = Not TypeOf value Is Boolean AndAlso TypeOf formattedValue Is Boolean AndAlso Not EditingCellValueChanged
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle,
                If(Numero, paintParts And Not DataGridViewPaintParts.ContentForeground, paintParts))
            If Numero AndAlso (paintParts And DataGridViewPaintParts.ContentForeground) <> 0 Then
                CheckBoxRenderer.DrawCheckBox(graphics, New Point(cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.Y + (cellBounds.Height - 13) \ 2),
                    If(CBool(formattedValue), VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
            End If
        End Sub
    End Class
End Class
