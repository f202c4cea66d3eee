' Event handlers of F_Documenti for the expense, stamp (bollo), advance (acconto) and add/subtract
' input rows and for the ritenuta and Enasarco options. Every input with a placeholder label
' follows one pattern: the label covers the box while it is empty and unfocused, clicking the
' label or focusing the box hides it, and edits set the shared Modificato flag. Pressing Enter
' moves focus along fixed chains of fields. Amount boxes turn a typed period into a comma, call
' CalcolaTotali on each key release and are rewritten with g_DecimaliValuta decimals when left.
' For both options, CheckedChanged toggles controls whenever Checked changes, while MouseUp fills
' default percentages from the g_ proposal values and sends focus to the Righe grid.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports zxing
Imports zxing.common
Imports zxing.qrcode
Imports zxing.qrcode.decoder
Imports zxing.oned
Imports zxing.aztec


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Character 46 is the period; it is swapped for a comma before it reaches the box, so a typed
    ''' period lands as the comma decimal separator that the amount fields also use. No other key is
    ''' filtered, so letters still get through.
    ''' </summary>
    Private Sub PercentualeRitenuta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeRitenuta.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If Codicetasto = 46 Then e.KeyChar = ","c

    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as PercentualeRitenuta_KeyPress.
    ''' </summary>
    Private Sub PercentualeCalcoloRitenuta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeCalcoloRitenuta.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If Codicetasto = 46 Then e.KeyChar = ","c

    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as PercentualeRitenuta_KeyPress.
    ''' </summary>
    Private Sub PercentualeEnasarco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeEnasarco.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If Codicetasto = 46 Then e.KeyChar = ","c

    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as PercentualeRitenuta_KeyPress.
    ''' </summary>
    Private Sub PercentualeCalcoloEnasarco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeCalcoloEnasarco.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If Codicetasto = 46 Then e.KeyChar = ","c

    End Sub

    ''' <summary>
    ''' Placeholder pattern: each Label control sits over its input and shows only while the input
    ''' is empty and unfocused. Clicking the label hides it and hands focus to the input.
    ''' </summary>
    Private Sub LabelDescrizioneSpese_Click(sender As System.Object, e As System.EventArgs) Handles LabelDescrizioneSpese.Click

        LabelDescrizioneSpese.Visible = False
        DescrizioneSpese.Focus()

    End Sub

    ''' <summary>
    ''' SelectAll runs only when there is text, so typing replaces an existing description in one
    ''' go.
    ''' </summary>
    Private Sub DescrizioneSpese_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneSpese.GotFocus

        LabelDescrizioneSpese.Visible = False
        If DescrizioneSpese.Text <> "" Then DescrizioneSpese.SelectAll()

    End Sub

    Private Sub DescrizioneSpese_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneSpese.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' The Enter key (13) moves on to the VAT code without reaching the text; the
        ' order is description, VAT code, amount.
        If Codicetasto = 13 Then
            e.Handled = True
            IvaSpese.Focus()
        End If

        ' Because it is assigned after the If, this line alone decides Handled: it is true only
        ' for Enter, so every other character is typed normally.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Leaving the box empty brings the placeholder back. Any text keeps it hidden.
    ''' </summary>
    Private Sub DescrizioneSpese_LostFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneSpese.LostFocus

        If DescrizioneSpese.Text = "" Then
            LabelDescrizioneSpese.Visible = True
        Else
            LabelDescrizioneSpese.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Any code that assigns Text here also raises this event and so sets Modificato. The Focused
    ''' test keeps the label hidden while the user empties the box by typing.
    ''' </summary>
    Private Sub DescrizioneSpese_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescrizioneSpese.TextChanged

        Modificato = True

        If DescrizioneSpese.Text = "" And DescrizioneSpese.Focused = False Then
            LabelDescrizioneSpese.Visible = True
        Else
            LabelDescrizioneSpese.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Placeholder click for the VAT selector IvaSpese.
    ''' </summary>
    Private Sub LabelCodiceIvaSpese_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodiceIvaSpese.Click

        LabelCodiceIvaSpese.Visible = False
        IvaSpese.Focus()

    End Sub

    Private Sub IvaSpese_GotFocus(sender As System.Object, e As System.EventArgs) Handles IvaSpese.GotFocus

        LabelCodiceIvaSpese.Visible = False
        If IvaSpese.Text <> "" Then IvaSpese.SelectAll()

    End Sub

    ''' <summary>
    ''' Backspace blanks the VAT code and calls CalcolaTotali directly. Enter moves focus on to
    ''' ImportoSpese.
    ''' </summary>
    Private Sub IvaSpese_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles IvaSpese.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Back (Delete)
        If Codicetasto = 8 Then
            IvaSpese.Text = ""
            CalcolaTotali()

        Else
            e.Handled = True

            ' Invio
            If Codicetasto = 13 Then ImportoSpese.Focus()

        End If

        ' This last assignment replaces whatever e.Handled was set to above, so only a key equal
        ' to 13 (Enter) ends up suppressed and the Else branch's value does not survive.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Same placeholder rule as DescrizioneSpese_LostFocus.
    ''' </summary>
    Private Sub IvaSpese_LostFocus(sender As System.Object, e As System.EventArgs) Handles IvaSpese.LostFocus

        If IvaSpese.Text = "" Then
            LabelCodiceIvaSpese.Visible = True
        Else
            LabelCodiceIvaSpese.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same Modificato and placeholder logic as DescrizioneSpese_TextChanged.
    ''' </summary>
    Private Sub IvaSpese_TextChanged(sender As System.Object, e As System.EventArgs) Handles IvaSpese.TextChanged

        Modificato = True

        If IvaSpese.Text = "" And IvaSpese.Focused = False Then
            LabelCodiceIvaSpese.Visible = True
        Else
            LabelCodiceIvaSpese.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder click for the stamp description.
    ''' </summary>
    Private Sub LabelDescrizioneBollo_Click(sender As System.Object, e As System.EventArgs) Handles LabelDescrizioneBollo.Click

        LabelDescrizioneBollo.Visible = False
        DescrizioneBollo.Focus()

    End Sub

    Private Sub DescrizioneBollo_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneBollo.GotFocus

        LabelDescrizioneBollo.Visible = False
        If DescrizioneBollo.Text <> "" Then DescrizioneBollo.SelectAll()

    End Sub

    ''' <summary>
    ''' Enter moves from the stamp description to NumeroBollo. From there NumeroBollo_KeyPress moves
    ''' on to ImportoBollo.
    ''' </summary>
    Private Sub DescrizioneBollo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneBollo.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        If Codicetasto = 13 Then
            e.Handled = True
            NumeroBollo.Focus()
        End If

        ' Only Enter is suppressed. The earlier Handled = True is replaced here with the same
        ' value.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub DescrizioneBollo_LostFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneBollo.LostFocus

        If DescrizioneBollo.Text = "" Then
            LabelDescrizioneBollo.Visible = True
        Else
            LabelDescrizioneBollo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same Modificato and placeholder logic as the other description boxes.
    ''' </summary>
    Private Sub DescrizioneBollo_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescrizioneBollo.TextChanged

        Modificato = True

        If DescrizioneBollo.Text = "" And DescrizioneBollo.Focused = False Then
            LabelDescrizioneBollo.Visible = True
        Else
            LabelDescrizioneBollo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Placeholder click for NumeroBollo.
    ''' </summary>
    Private Sub LabelNumeroBollo_Click(sender As System.Object, e As System.EventArgs) Handles LabelNumeroBollo.Click

        LabelNumeroBollo.Visible = False
        NumeroBollo.Focus()

    End Sub

    Private Sub NumeroBollo_GotFocus(sender As System.Object, e As System.EventArgs) Handles NumeroBollo.GotFocus

        LabelNumeroBollo.Visible = False
        If NumeroBollo.Text <> "" Then NumeroBollo.SelectAll()

    End Sub

    ''' <summary>
    ''' NumeroBollo accepts any character. Only Enter is consumed, and it moves focus to
    ''' ImportoBollo.
    ''' </summary>
    Private Sub NumeroBollo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroBollo.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        If Codicetasto = 13 Then
            e.Handled = True
            ImportoBollo.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub NumeroBollo_LostFocus(sender As System.Object, e As System.EventArgs) Handles NumeroBollo.LostFocus

        If NumeroBollo.Text = "" Then
            LabelNumeroBollo.Visible = True
        Else
            LabelNumeroBollo.Visible = False
        End If

    End Sub

    Private Sub NumeroBollo_TextChanged(sender As System.Object, e As System.EventArgs) Handles NumeroBollo.TextChanged

        Modificato = True

        If NumeroBollo.Text = "" And NumeroBollo.Focused = False Then
            LabelNumeroBollo.Visible = True
        Else
            LabelNumeroBollo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Placeholder click for the advance description.
    ''' </summary>
    Private Sub LabelDescrizioneAcconto_Click(sender As System.Object, e As System.EventArgs) Handles LabelDescrizioneAcconto.Click

        LabelDescrizioneAcconto.Visible = False
        DescrizioneAcconto.Focus()

    End Sub

    Private Sub DescrizioneAcconto_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneAcconto.GotFocus

        LabelDescrizioneAcconto.Visible = False
        If DescrizioneAcconto.Text <> "" Then DescrizioneAcconto.SelectAll()

    End Sub

    ''' <summary>
    ''' The advance chain has two steps: Enter goes straight from the description to ImportoAcconto.
    ''' </summary>
    Private Sub DescrizioneAcconto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneAcconto.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        If Codicetasto = 13 Then
            e.Handled = True
            ImportoAcconto.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub DescrizioneAcconto_LostFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneAcconto.LostFocus

        If DescrizioneAcconto.Text = "" Then
            LabelDescrizioneAcconto.Visible = True
        Else
            LabelDescrizioneAcconto.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same Modificato and placeholder logic as the other description boxes.
    ''' </summary>
    Private Sub DescrizioneAcconto_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescrizioneAcconto.TextChanged


        Modificato = True

        If DescrizioneAcconto.Text = "" And DescrizioneAcconto.Focused = False Then
            LabelDescrizioneAcconto.Visible = True
        Else
            LabelDescrizioneAcconto.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' LabelDescrizioneAnticipazioni is the placeholder of DescrizioneSottraiAggiungi. The names
    ''' differ, but the pairing holds in all four of its handlers.
    ''' </summary>
    Private Sub LabelDescrizioneAnticipazioni_Click(sender As System.Object, e As System.EventArgs) Handles LabelDescrizioneAnticipazioni.Click

        LabelDescrizioneAnticipazioni.Visible = False
        DescrizioneSottraiAggiungi.Focus()

    End Sub

    Private Sub DescrizioneSottraiAggiungi_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneSottraiAggiungi.GotFocus

        LabelDescrizioneAnticipazioni.Visible = False
        If DescrizioneSottraiAggiungi.Text <> "" Then DescrizioneSottraiAggiungi.SelectAll()

    End Sub

    ''' <summary>
    ''' Enter goes to the TipoSottraiAggiungi selector. Enter there moves on to
    ''' ImportoSottraiAggiungi.
    ''' </summary>
    Private Sub DescrizioneSottraiAggiungi_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneSottraiAggiungi.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        If Codicetasto = 13 Then
            e.Handled = True
            TipoSottraiAggiungi.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub DescrizioneSottraiAggiungi_LostFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneSottraiAggiungi.LostFocus

        If DescrizioneSottraiAggiungi.Text = "" Then
            LabelDescrizioneAnticipazioni.Visible = True
        Else
            LabelDescrizioneAnticipazioni.Visible = False
        End If

    End Sub

    Private Sub DescrizioneSottraiAggiungi_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescrizioneSottraiAggiungi.TextChanged

        Modificato = True

        If DescrizioneSottraiAggiungi.Text = "" And DescrizioneSottraiAggiungi.Focused = False Then
            LabelDescrizioneAnticipazioni.Visible = True
        Else
            LabelDescrizioneAnticipazioni.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' No Handled = True inside the If, because the closing assignment already suppresses Enter.
    ''' </summary>
    Private Sub TipoSottraiAggiungi_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TipoSottraiAggiungi.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        If Codicetasto = 13 Then
            ImportoSottraiAggiungi.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Choosing another entry calls CalcolaTotali at once, without waiting for the amount to
    ''' change.
    ''' </summary>
    Private Sub TipoSottraiAggiungi_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TipoSottraiAggiungi.SelectedIndexChanged

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Codicetasto is read before the swap, so a period becomes a comma. The closing test then
    ''' reads the possibly replaced KeyChar, which makes no difference for Enter because only 46 is
    ''' rewritten.
    ''' </summary>
    Private Sub ImportoSpese_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoSpese.KeyPress

        Dim codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If codicetasto = 46 Then e.KeyChar = ","c

        ' Invio
        If codicetasto = 13 Then e.Handled = True

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' KeyUp, not KeyPress, drives CalcolaTotali: by KeyUp the typed character is already in Text,
    ''' while KeyPress runs before the box is updated.
    ''' </summary>
    Private Sub ImportoSpese_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ImportoSpese.KeyUp

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Every key except Up and Down is marked Handled on KeyDown, so the arrows can still step
    ''' through the list. Handled on KeyDown does not set SuppressKeyPress, so IvaSpese_KeyPress
    ''' still runs and can act on Backspace and Enter.
    ''' </summary>
    Private Sub IvaSpese_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles IvaSpese.KeyDown

        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Picking a VAT code with the arrows or the list calls CalcolaTotali.
    ''' </summary>
    Private Sub IvaSpese_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles IvaSpese.SelectedIndexChanged

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Same decimal swap and Enter suppression as ImportoSpese_KeyPress. Enter does not move focus
    ''' from this box.
    ''' </summary>
    Private Sub ImportoAcconto_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoAcconto.KeyPress

        Dim codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If codicetasto = 46 Then e.KeyChar = ","c

        ' Invio
        If codicetasto = 13 Then e.Handled = True


        e.Handled = Convert.ToInt32(e.KeyChar) = 13


    End Sub

    ''' <summary>
    ''' Calls CalcolaTotali after each key, as ImportoSpese_KeyUp does.
    ''' </summary>
    Private Sub ImportoAcconto_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ImportoAcconto.KeyUp

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Calls CalcolaTotali after each key, as ImportoSpese_KeyUp does.
    ''' </summary>
    Private Sub ImportoBollo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ImportoBollo.KeyUp

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Same decimal swap and Enter suppression as ImportoSpese_KeyPress.
    ''' </summary>
    Private Sub ImportoBollo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoBollo.KeyPress

        Dim codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If codicetasto = 46 Then e.KeyChar = ","c

        ' Invio
        If codicetasto = 13 Then e.Handled = True


        e.Handled = Convert.ToInt32(e.KeyChar) = 13


    End Sub

    ''' <summary>
    ''' Same decimal swap and Enter suppression as ImportoSpese_KeyPress.
    ''' </summary>
    Private Sub ImportoSottraiAggiungi_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoSottraiAggiungi.KeyPress

        Dim codicetasto As Int16 = Asc(e.KeyChar)

        ' Separatore Decimale
        If codicetasto = 46 Then e.KeyChar = ","c

        ' Invio
        If codicetasto = 13 Then e.Handled = True


        e.Handled = Convert.ToInt32(e.KeyChar) = 13


    End Sub

    ''' <summary>
    ''' Calls CalcolaTotali after each key, as ImportoSpese_KeyUp does.
    ''' </summary>
    Private Sub ImportoSottraiAggiungi_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ImportoSottraiAggiungi.KeyUp

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Unlike IvaSpese_KeyPress, nothing reassigns Handled at the end. Every character except
    ''' Backspace stays suppressed, Enter included, and Enter moves focus nowhere from here.
    ''' </summary>
    Private Sub IvaBollo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles IvaBollo.KeyPress

        Dim Codicetasto As Int16 = Asc(e.KeyChar)

        ' Back (Delete)
        If Codicetasto = 8 Then
            IvaBollo.Text = ""
            CalcolaTotali()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same arrow-only rule as IvaSpese_KeyDown.
    ''' </summary>
    Private Sub IvaBollo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles IvaBollo.KeyDown

        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Changing the stamp VAT selection calls CalcolaTotali.
    ''' </summary>
    Private Sub IvaBollo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles IvaBollo.SelectedIndexChanged

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Normalises the amount: ConvertiInNumero turns the text into a Double and FormatNumber
    ''' rewrites it with g_DecimaliValuta decimals in the regional format. For example, if
    ''' ConvertiInNumero yields 12.5 and g_DecimaliValuta is 2, the box shows 12.5 with two
    ''' decimals, such as 12,50.
    ''' </summary>
    Private Sub ImportoSpese_LostFocus(sender As System.Object, e As System.EventArgs) Handles ImportoSpese.LostFocus

        Dim _numero As Double = ConvertiInNumero(ImportoSpese.Text)

        ' Only exactly 0 blanks the box. A negative amount is kept and formatted.
        If _numero <> 0 Then
            ImportoSpese.Text = FormatNumber(_numero, g_DecimaliValuta)
        Else
            ImportoSpese.Text = ""
        End If

        ' This test runs after the rewrite, so a typed 0 also counts as empty and brings the
        ' placeholder back.
        If ImportoSpese.Text = "" Then
            LabelImportoSpese.Visible = True
        Else
            LabelImportoSpese.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same normalisation as ImportoSpese_LostFocus. LabelImportoAnticipazione is this box's
    ''' placeholder.
    ''' </summary>
    Private Sub ImportoSottraiAggiungi_LostFocus(sender As System.Object, e As System.EventArgs) Handles ImportoSottraiAggiungi.LostFocus


        Dim _numero As Double = ConvertiInNumero(ImportoSottraiAggiungi.Text)

        If _numero <> 0 Then
            ImportoSottraiAggiungi.Text = FormatNumber(_numero, g_DecimaliValuta)
        Else
            ImportoSottraiAggiungi.Text = ""
        End If

        If ImportoSottraiAggiungi.Text = "" Then
            LabelImportoAnticipazione.Visible = True
        Else
            LabelImportoAnticipazione.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same normalisation as ImportoSpese_LostFocus, for the stamp amount.
    ''' </summary>
    Private Sub ImportoBollo_LostFocus(sender As System.Object, e As System.EventArgs) Handles ImportoBollo.LostFocus

        Dim _numero As Double = ConvertiInNumero(ImportoBollo.Text)

        If _numero <> 0 Then
            ImportoBollo.Text = FormatNumber(_numero, g_DecimaliValuta)
        Else
            ImportoBollo.Text = ""
        End If

        If ImportoBollo.Text = "" Then
            LabelImportoBollo.Visible = True
        Else
            LabelImportoBollo.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Same normalisation as ImportoSpese_LostFocus, for the advance amount.
    ''' </summary>
    Private Sub ImportoAcconto_LostFocus(sender As System.Object, e As System.EventArgs) Handles ImportoAcconto.LostFocus

        Dim _numero As Double = ConvertiInNumero(ImportoAcconto.Text)

        If _numero <> 0 Then
            ImportoAcconto.Text = FormatNumber(_numero, g_DecimaliValuta)
        Else
            ImportoAcconto.Text = ""
        End If

        If ImportoAcconto.Text = "" Then
            LabelImportoAcconto.Visible = True
        Else
            LabelImportoAcconto.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Placeholder clicks for the four amount boxes follow the same pattern as the description
    ''' labels.
    ''' </summary>
    Private Sub LabelImportoSpese_Click(sender As System.Object, e As System.EventArgs) Handles LabelImportoSpese.Click

        LabelImportoSpese.Visible = False
        ImportoSpese.Focus()

    End Sub

    Private Sub LabelImportoAcconto_Click(sender As System.Object, e As System.EventArgs) Handles LabelImportoAcconto.Click

        LabelImportoAcconto.Visible = False
        ImportoAcconto.Focus()

    End Sub

    Private Sub LabelImportoBollo_Click(sender As System.Object, e As System.EventArgs) Handles LabelImportoBollo.Click

        LabelImportoBollo.Visible = False
        ImportoBollo.Focus()

    End Sub

    ''' <summary>
    ''' LabelImportoAnticipazione belongs to ImportoSottraiAggiungi, matching its LostFocus and
    ''' GotFocus handlers.
    ''' </summary>
    Private Sub LabelImportoAnticipazione_Click(sender As System.Object, e As System.EventArgs) Handles LabelImportoAnticipazione.Click

        LabelImportoAnticipazione.Visible = False
        ImportoSottraiAggiungi.Focus()

    End Sub

    ''' <summary>
    ''' Amount GotFocus handlers hide the placeholder and select any existing text so it can be
    ''' retyped.
    ''' </summary>
    Private Sub ImportoAcconto_GotFocus(sender As System.Object, e As System.EventArgs) Handles ImportoAcconto.GotFocus

        LabelImportoAcconto.Visible = False
        If ImportoAcconto.Text <> "" Then ImportoAcconto.SelectAll()

    End Sub

    Private Sub ImportoSpese_GotFocus(sender As System.Object, e As System.EventArgs) Handles ImportoSpese.GotFocus

        LabelImportoSpese.Visible = False
        If ImportoSpese.Text <> "" Then ImportoSpese.SelectAll()

    End Sub

    Private Sub ImportoBollo_GotFocus(sender As System.Object, e As System.EventArgs) Handles ImportoBollo.GotFocus

        LabelImportoBollo.Visible = False
        If ImportoBollo.Text <> "" Then ImportoBollo.SelectAll()

    End Sub

    Private Sub ImportoSottraiAggiungi_GotFocus(sender As System.Object, e As System.EventArgs) Handles ImportoSottraiAggiungi.GotFocus

        LabelImportoAnticipazione.Visible = False
        If ImportoSottraiAggiungi.Text <> "" Then ImportoSottraiAggiungi.SelectAll()

    End Sub

    ''' <summary>
    ''' Runs for every change of Checked, whether from the user or from code, so it only sets layout
    ''' and control states. The default percentages are handled in AbilitaRitenuta_MouseUp.
    ''' DimensionaGrigliaRighe is called before the group box is shown or hidden.
    ''' </summary>
    Private Sub AbilitaRitenuta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AbilitaRitenuta.CheckedChanged

        DimensionaGrigliaRighe()

        If AbilitaRitenuta.Checked = True Then
            SelezionaRitenute.Enabled = True
            DeselezionaRitenute.Enabled = True
            GroupBoxRitenuta.Visible = True
            PercentualeRitenuta.Enabled = True
            PercentualeRitenuta.BackColor = System.Drawing.Color.White
            PercentualeCalcoloRitenuta.Enabled = True
            PercentualeCalcoloRitenuta.BackColor = System.Drawing.Color.White
            LabelCalcoloRitenuta.Visible = True
            LabelCalcoloRitenutaImporto.Visible = True
        Else
            SelezionaRitenute.Enabled = False
            DeselezionaRitenute.Enabled = False
            GroupBoxRitenuta.Visible = False
            PercentualeRitenuta.Enabled = False
            PercentualeRitenuta.BackColor = System.Drawing.Color.WhiteSmoke
            PercentualeCalcoloRitenuta.Enabled = False
            PercentualeCalcoloRitenuta.BackColor = System.Drawing.Color.WhiteSmoke
            LabelCalcoloRitenuta.Visible = False
            LabelCalcoloRitenutaImporto.Visible = False
        End If

        ' SincronizzaCheckSplitERitenuta then aligns RitenutaSuSpese and PulisciCampiSpese with
        ' the new state. AggiornaRitenutaAnagrafica runs last, after every control has been set.
        SincronizzaCheckSplitERitenuta()
        AggiornaRitenutaAnagrafica()

    End Sub

    ''' <summary>
    ''' Rebuilds indicators from g_IvaPerCassa, SplitPayment and AbilitaRitenuta only, so calling it
    ''' again with the same state gives the same result. It is Public, so it can be called from
    ''' outside this handler.
    ''' </summary>
    Public Sub SincronizzaCheckSplitERitenuta()


        If g_IvaPerCassa = True Then
            ' Doubled quotes inside the literal put quote marks into the shown text, so the label
            ' reads "DIFFERITA" with its quotes.
            LabelEsigibilitaIva.Text = """DIFFERITA"""
        Else
            LabelEsigibilitaIva.Text = """IMMEDIATA"""
        End If

        If SplitPayment.Checked = True Then
            ' The split-payment label is moved onto LabelEsigibilitaIva's position and brought to
            ' the front, so it covers the VAT label instead of sitting beside it.
            LabelSplitPayment.Location = LabelEsigibilitaIva.Location
            LabelSplitPayment.Visible = True
            LabelSplitPayment.BringToFront()
        Else
            LabelSplitPayment.Visible = False
        End If

        ' Ritenuta
        If AbilitaRitenuta.Checked = True Then
            RitenutaSuSpese.Enabled = True
            RitenutaSuSpese.Visible = True
            PulisciCampiSpese.Visible = False
            RitenutaPagata.Enabled = True
        Else
            RitenutaSuSpese.Enabled = False
            RitenutaSuSpese.Visible = False
            PulisciCampiSpese.Visible = True
            RitenutaPagata.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A zero or empty rate only turns the box red. No default is filled in, unlike the calculation
    ''' percentage.
    ''' </summary>
    Private Sub PercentualeRitenuta_LostFocus(sender As System.Object, e As System.EventArgs) Handles PercentualeRitenuta.LostFocus

        If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then
            PercentualeRitenuta.BackColor = System.Drawing.Color.Red
        Else
            PercentualeRitenuta.BackColor = System.Drawing.Color.White
        End If

    End Sub

    ''' <summary>
    ''' A value that is empty, zero or negative is replaced: with
    ''' g_PercentualeCalcoloRitenutaProposta when that is positive, otherwise with 100. For example,
    ''' a cleared box with a proposal of 0 becomes 100. The numeric proposal reaches Text through
    ''' implicit conversion, and this handler does not call CalcolaTotali itself.
    ''' </summary>
    Private Sub PercentualeCalcoloRitenuta_LostFocus(sender As System.Object, e As System.EventArgs) Handles PercentualeCalcoloRitenuta.LostFocus

        If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) <= 0 Then
            If g_PercentualeCalcoloRitenutaProposta > 0 Then
                PercentualeCalcoloRitenuta.Text = g_PercentualeCalcoloRitenutaProposta
            Else
                PercentualeCalcoloRitenuta.Text = "100"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Toggling the box with the keyboard raises CheckedChanged but not MouseUp, so these defaults
    ''' are applied only on mouse clicks. The branch follows Checked as it stands when MouseUp is
    ''' raised.
    ''' </summary>
    Private Sub AbilitaRitenuta_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaRitenuta.MouseUp

        Modificato = True

        If AbilitaRitenuta.Checked = True Then
            MsgBox("Selezionare le righe del documento (tramite la colonna 'Rit.') alle quali si intente applicare la ritenuta d'acconto", MsgBoxStyle.Information)


            ' An existing nonzero rate is kept. Only a zero or empty rate takes
            ' g_RitenutaAccontoProposta, and with no proposal the box stays empty and red so the
            ' missing rate is visible.
            If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then
                If g_RitenutaAccontoProposta <> 0 Then
                    PercentualeRitenuta.Text = g_RitenutaAccontoProposta
                Else
                    PercentualeRitenuta.Text = ""
                    PercentualeRitenuta.BackColor = System.Drawing.Color.Red
                End If
            Else
                PercentualeRitenuta.BackColor = System.Drawing.Color.White
            End If
            ' This uses the same fill rule as PercentualeCalcoloRitenuta_LostFocus, except the
            ' tests here are = 0 and <> 0: a negative value survives, and a negative proposal
            ' would be used.
            If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0 Then
                If g_PercentualeCalcoloRitenutaProposta <> 0 Then
                    PercentualeCalcoloRitenuta.Text = g_PercentualeCalcoloRitenutaProposta
                Else
                    PercentualeCalcoloRitenuta.Text = "100"
                End If
            Else
                PercentualeCalcoloRitenuta.BackColor = System.Drawing.Color.White
            End If

            ' Enabling ritenuta also ticks RitenutaSuSpese by default.
            RitenutaSuSpese.Checked = True
        Else
            ' Turning ritenuta off clears both percentages, resets their colours and unticks
            ' RitenutaSuSpese.
            PercentualeRitenuta.Text = ""
            PercentualeRitenuta.BackColor = System.Drawing.Color.White
            PercentualeCalcoloRitenuta.Text = ""
            PercentualeCalcoloRitenuta.BackColor = System.Drawing.Color.White
            RitenutaSuSpese.Checked = False
        End If
        ' CalcolaTotali runs once the fields are settled. Focus then goes to column 0 of the
        ' grid's last row, so the user can go on to the 'Rit.' column named in the message.
        ' Righe(column, row) with RowCount - 1 expects at least one row.
        CalcolaTotali()
        Righe.Focus()
        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)

    End Sub

    ''' <summary>
    ''' The warning colour here comes from ColoreRossoRitenuta.BackColor, whereas the LostFocus
    ''' handler uses Color.Red. CalcolaTotali runs after each key.
    ''' </summary>
    Private Sub PercentualeRitenuta_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles PercentualeRitenuta.KeyUp

        If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then
            PercentualeRitenuta.BackColor = ColoreRossoRitenuta.BackColor
        Else
            PercentualeRitenuta.BackColor = System.Drawing.Color.White
        End If

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Each key release in the calculation percentage calls CalcolaTotali.
    ''' </summary>
    Private Sub PercentualeCalcoloRitenuta_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles PercentualeCalcoloRitenuta.KeyUp

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' Scans Righe for the first row whose NumColRitenuta cell compares equal to True and stops
    ''' there. It returns True when no row does, including for an empty grid. For example, with
    ''' three rows and only the last flagged, the loop checks all three and returns False.
    ''' </summary>
    Public Function NessunaRitenutaSelezionata() As Boolean
        Dim risultato As Boolean = True
        For t As Integer = 0 To Righe.RowCount - 1
            If Righe.Rows(t).Cells(NumColRitenuta).Value = True Then
                risultato = False
                Exit For
            End If
        Next
        Return risultato
    End Function

    ''' <summary>
    ''' The hint appears only while AbilitaEnasarco is disabled. Otherwise a click on InfoEnasarco
    ''' does nothing.
    ''' </summary>
    Private Sub InfoEnasarco_Click(sender As System.Object, e As System.EventArgs) Handles InfoEnasarco.Click

        If AbilitaEnasarco.Enabled = False Then
            MsgBox("Per abilitare la gestione del contributo Enasarco:" & vbCrLf & """Opzioni"" -> ""Configurazioni"" -> ""Parametri""", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' The checked branch also enables AbilitaEnasarco and hides InfoEnasarco, while the unchecked
    ''' branch leaves both as they are. Unlike the ritenuta handler, this one does not call
    ''' SincronizzaCheckSplitERitenuta.
    ''' </summary>
    Private Sub AbilitaEnasarco_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AbilitaEnasarco.CheckedChanged

        DimensionaGrigliaRighe()

        If AbilitaEnasarco.Checked = True Then

            AbilitaEnasarco.Enabled = True
            InfoEnasarco.Visible = False
            SelezionaEnasarco.Enabled = True
            DeselezionaEnasarco.Enabled = True
            GroupBoxEnasarco.Visible = True
            EnasarcoPagato.Enabled = True
            DataRiferimentoEnasarco.Visible = True
            LabelCalcoloEnasarco.Visible = True
            LabelCalcoloEnasarcoImporto.Visible = True
        Else
            SelezionaEnasarco.Enabled = False
            DeselezionaEnasarco.Enabled = False
            GroupBoxEnasarco.Visible = False
            EnasarcoPagato.Enabled = False
            DataRiferimentoEnasarco.Visible = False
            LabelCalcoloEnasarco.Visible = False
            LabelCalcoloEnasarcoImporto.Visible = False
        End If

        ' AggiornaEnasarcoAnagrafica runs after all the Enasarco controls have been set.
        AggiornaEnasarcoAnagrafica()


    End Sub

    ''' <summary>
    ''' A zero or empty rate turns the box red, the same rule as PercentualeRitenuta_LostFocus.
    ''' </summary>
    Private Sub PercentualeEnasarco_LostFocus(sender As System.Object, e As System.EventArgs) Handles PercentualeEnasarco.LostFocus

        If ConvertiInNumero(PercentualeEnasarco.Text) = 0 Then
            PercentualeEnasarco.BackColor = System.Drawing.Color.Red
        Else
            PercentualeEnasarco.BackColor = System.Drawing.Color.White
        End If

    End Sub

    ''' <summary>
    ''' Same refill rule as PercentualeCalcoloRitenuta_LostFocus, using
    ''' g_PercentualeCalcoloEnasarcoProposto and falling back to 100.
    ''' </summary>
    Private Sub PercentualeCalcoloEnasarco_LostFocus(sender As System.Object, e As System.EventArgs) Handles PercentualeCalcoloEnasarco.LostFocus

        If ConvertiInNumero(PercentualeCalcoloEnasarco.Text) <= 0 Then
            If g_PercentualeCalcoloEnasarcoProposto > 0 Then
                PercentualeCalcoloEnasarco.Text = g_PercentualeCalcoloEnasarcoProposto
            Else
                PercentualeCalcoloEnasarco.Text = "100"
            End If
        End If


    End Sub

    Private Sub AbilitaEnasarco_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaEnasarco.MouseUp

        ' The compatibility check comes first. When it fails, the box is unchecked again, which
        ' raises CheckedChanged and hides the Enasarco controls, and Modificato is left as it was.
        If EnasarcoNonCompatibileConLeConfigurazioniDellaTipologiaDiDocumento() Then
            MsgBox("Attenzione, le configurazioni di questa tipologia di documento non sono compatibili con la gestione dell'Enasarco." & vbCrLf & _
                   "L'Enasarco non pò esser utilizzato con documenti che utilizzano il modello semplificato, la sezione dei totali ridotta, la stampa in A5 ...", MsgBoxStyle.Exclamation)
            AbilitaEnasarco.Checked = False
        Else
            Modificato = True

            If AbilitaEnasarco.Checked = True Then

                MsgBox("Selezionare le righe del documento (tramite la colonna 'Ens.') alle quali si intente applicare l'Enasarco", MsgBoxStyle.Information)

                ' Unlike the ritenuta defaults, both proposals are copied unconditionally,
                ' replacing any percentages already typed. A zero proposal is written into the box
                ' as it is.
                PercentualeEnasarco.Text = g_EnasarcoProposto
                PercentualeCalcoloEnasarco.Text = g_PercentualeCalcoloEnasarcoProposto
            Else
                PercentualeEnasarco.Text = ""
                PercentualeCalcoloEnasarco.Text = ""
            End If
            ' Same ending as AbilitaRitenuta_MouseUp: CalcolaTotali, then focus on column 0 of the
            ' last grid row, which needs at least one row.
            CalcolaTotali()
            Righe.Focus()
            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
        End If

    End Sub


End Class
