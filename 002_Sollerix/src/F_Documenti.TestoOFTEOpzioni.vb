' Handles totals and VAT for the rows held in VRigaOFT, the rich-text toolbar for the RigaOFT
' editor, the switch between VAT-inclusive and VAT-exclusive price entry, and several panel and
' print toggles on the form. Row values are read from VRigaOFT columns 2 to 5 for indices 1 to
' ScrollBarRigheOFT.Maximum and combined with the collection charge in ImportoSpeseIncasso and its
' code in CodiceIvaSpeseIncasso. CalcolaTotaleOFT writes TotaleOFT and then calls
' CreaScadenzeSoloImporti. Every toolbar action changes the RigaOFT selection and then calls
' AggiornatbrOpzioniSelezionate, which syncs the buttons, stores the current row back through
' InserisciRigaInvettoreOFT and sets Modificato. The IvaInclusa checkbox is shared state, and the
' NonFareSelectIndexChangedComboPrezziIvaInclusa flag stops it and ComboPrezziIvaInclusa from
' toggling each other in a loop.
Imports System.Xml.XPath
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports ActiveReports
Imports ActiveReports.Design
Imports ActiveReports.Document


Imports System.Data.Odbc
Imports System.Drawing.Drawing2D

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums the tax on rows 1 to ScrollBarRigheOFT.Maximum plus the tax on the collection charge.
    ''' With prices without VAT, each row's tax is column 2 times column 3, divided by 100 and
    ''' multiplied by the rate that TrovaValoreCodiceIva returns for column 4. With prices including
    ''' VAT, each row adds the rounded column 2 × column 3 minus SottraiIva applied to the rounded
    ''' column 5.
    ''' </summary>
    Function CalcolaTotaleIvaOFT() As Double

        Dim ImportoFatturaTotale As Double
        Dim ImportoFattura As Double

        Dim ImportoSpese As Double

        Dim ImportoIva2 As Double

        CalcolaTotaleIvaOFT = 0
        ImportoFatturaTotale = 0

        ' Ciclo sullo scontrino per aggiungere tutti i pezzi e relativa IVA
        If Not IvaInclusa.Checked Then
            ' Rows are 1-based, so index 0 of VRigaOFT is never read. The loop bound comes from
            ' the scroll bar, so its Maximum must equal the number of rows stored in VRigaOFT.
            For n As Integer = 1 To ScrollBarRigheOFT.Maximum
                ImportoFattura = ConvertiInNumero(VRigaOFT(n, 2)) * ConvertiInNumero(VRigaOFT(n, 3))
                ' Example: price 50, quantity 2, rate 22 gives 100 / 100 × 22 = 22 added to the
                ' total.
                ImportoFatturaTotale += ImportoFattura / 100 * TrovaValoreCodiceIva(VRigaOFT(n, 4))
            Next
        Else
            For n As Integer = 1 To ScrollBarRigheOFT.Maximum
                ' FormatNumber rounds to g_DecimaliValuta and returns a string, and CDbl parses it
                ' back, so the amount is rounded before the subtraction.
                ImportoFattura = CDbl(FormatNumber(ConvertiInNumero(VRigaOFT(n, 2)) * ConvertiInNumero(VRigaOFT(n, 3)), g_DecimaliValuta))
                ImportoIva2 = (SottraiIva(CDbl(FormatNumber(ConvertiInNumero(VRigaOFT(n, 5)), g_DecimaliValuta)), TrovaValoreCodiceIva(VRigaOFT(n, 4))))
                ImportoFatturaTotale += ImportoFattura - ImportoIva2

            Next
        End If

        ' The charge is included only when it is nonzero. An empty or non-numeric field is treated
        ' as whatever ConvertiInNumero returns.
        ImportoSpese = ConvertiInNumero(ImportoSpeseIncasso.Text)

        If Not ImportoSpese = 0 Then
            If Not IvaInclusa.Checked Then
                ' Uses the same percentage formula as the rows, with the rate taken from the
                ' charge's own VAT code.
                ImportoFatturaTotale += ImportoSpese / 100 * TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text)
            Else
                ImportoFattura = CDbl(FormatNumber(ImportoSpese, g_DecimaliValuta))
                ImportoIva2 = (SottraiIva(CDbl(FormatNumber(ConvertiInNumero(ImportoSpese), g_DecimaliValuta)), TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text)))
                ImportoFatturaTotale += ImportoFattura - ImportoIva2

            End If
        End If

        ' The caller gets an unrounded Double. Rounding is left to whoever displays it.
        CalcolaTotaleIvaOFT = ImportoFatturaTotale

    End Function

    ''' <summary>
    ''' Builds the grand total shown in TotaleOFT. Each row counts only when its column 2, column 3
    ''' and VAT code are all filled. Without VAT inclusion, the rounded column 5 is passed to
    ''' AggiungiIva with the row's rate. With VAT inclusion, the rounded column 5 is added as it
    ''' stands. The collection charge is then added, and when DaTerzi is checked, the tax of some
    ''' VAT classes from GrigliaIvaDocumento is taken off.
    ''' </summary>
    Sub CalcolaTotaleOFT()

        Dim CodiceIva As String
        Dim PrezzoUnitarioOFT As String
        Dim PrezzoScontoOFT As Double
        Dim QtaOFT As Double
        Dim ImportoRigaTotale As Double

        Dim Scorri As Integer
        Dim ImportoSpese As Double
        Dim ImportoFatturaTotaleGenerale As Double
        Dim CalcoloDaTerzi As Boolean

        ' Dichiarazioni per calcolo importo iva
        Dim ImportoIva As Double
        Dim ImportoTotaleIvaConSpese As Double
        Dim ImportoTotaleIvaOFT As Double
        Dim DescrizioneCodiceIva As String

        ImportoRigaTotale = 0
        ImportoFatturaTotaleGenerale = 0

        ' Read once, so the grid scan and the final display use the same value.
        CalcoloDaTerzi = DaTerzi.Checked

        For Scorri = 1 To ScrollBarRigheOFT.Maximum
            PrezzoScontoOFT = ConvertiInNumero(VRigaOFT(Scorri, 2))
            QtaOFT = ConvertiInNumero(VRigaOFT(Scorri, 3))
            CodiceIva = VRigaOFT(Scorri, 4)
            If Not IvaInclusa.Checked Then
                ' PrezzoUnitarioOFT is kept as a string and converted back with CDbl where it is
                ' used. It is recomputed for every row, even rows that the check below skips.
                PrezzoUnitarioOFT = FormatNumber(ConvertiInNumero(VRigaOFT(Scorri, 5)), g_DecimaliValuta)
            Else
                PrezzoUnitarioOFT = CStr(SottraiIva(CDbl(FormatNumber(ConvertiInNumero(VRigaOFT(Scorri, 5)), g_DecimaliValuta)), TrovaValoreCodiceIva(VRigaOFT(Scorri, 4))))
            End If

            ' Not binds looser than "=", so each test is a comparison. Blank rows (zero price,
            ' zero quantity or no VAT code) add nothing to the total.
            If Not PrezzoScontoOFT = 0 And Not QtaOFT = 0 And Not CodiceIva = "" Then
                If Not IvaInclusa.Checked Then
                    ImportoRigaTotale = AggiungiIva(CDbl(PrezzoUnitarioOFT), TrovaValoreCodiceIva(CodiceIva))
                    ImportoFatturaTotaleGenerale += ImportoRigaTotale
                Else
                    ' With VAT inclusion the row takes column 5 rounded, not the PrezzoUnitarioOFT
                    ' computed above.
                    ImportoRigaTotale = CDbl(FormatNumber(ConvertiInNumero(VRigaOFT(Scorri, 5)), g_DecimaliValuta))
                    ImportoFatturaTotaleGenerale += ImportoRigaTotale
                End If
            End If
        Next

        ImportoSpese = ConvertiInNumero(ImportoSpeseIncasso.Text)

        If Not ImportoSpese = 0 Then
            If Not IvaInclusa.Checked Then
                ' Without VAT inclusion the charge is taken as net, and VAT is added to it just
                ' below.
                PrezzoUnitarioOFT = CStr(ImportoSpese)
            Else
                PrezzoUnitarioOFT = CStr(SottraiIva(CDbl(FormatNumber(ImportoSpese, g_DecimaliValuta)), TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text)))
            End If

            If Not IvaInclusa.Checked Then
                ImportoFatturaTotaleGenerale += AggiungiIva(CDbl(PrezzoUnitarioOFT), TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text))
            Else
                ImportoFatturaTotaleGenerale += CDbl(PrezzoUnitarioOFT)
            End If
        End If

        ' Scans every row of GrigliaIvaDocumento and reads the tax amount from cell 3. Only rows
        ' whose class, as found by TrovaClasseCodiceIva from cell 0, equals one of the two exact
        ' strings below are summed into ImportoTotaleIvaOFT. Any other class text, even with a
        ' small difference, is ignored.
        If CalcoloDaTerzi Then
            For Scorri = 0 To GrigliaIvaDocumento.RowCount - 1
                ImportoIva = ConvertiInNumero(GrigliaIvaDocumento.Rows.Item(Scorri).Cells(3).Value)
                ImportoTotaleIvaConSpese += ImportoIva
                DescrizioneCodiceIva = TrovaClasseCodiceIva(GrigliaIvaDocumento.Rows.Item(Scorri).Cells(0).FormattedValue)
                If DescrizioneCodiceIva = "Acq. intra-UE" Or DescrizioneCodiceIva = "N6 - Acq. rev. charge" Then
                    ImportoTotaleIvaOFT += ImportoIva
                End If
            Next
        End If

        ' Example: grand total 1220 with 220 of matching tax shows 1000 with g_DecimaliValuta
        ' decimals and " €". When nothing matched, the full total is shown.
        If CalcoloDaTerzi And Not ImportoTotaleIvaOFT = 0 Then
            TotaleOFT.Text = FormatNumber(ImportoFatturaTotaleGenerale - ImportoTotaleIvaOFT, g_DecimaliValuta) & " €"
        Else
            TotaleOFT.Text = FormatNumber(ImportoFatturaTotaleGenerale, g_DecimaliValuta) & " €"
        End If

        ' Called last, after TotaleOFT has its new text.
        CreaScadenzeSoloImporti()

    End Sub

    ''' <summary>
    ''' WinForms raises Click before MouseUp, so the value written is the state after the toggle in
    ''' the Click handler. Boolean.GetHashCode gives 1 for True and 0 for False.
    ''' </summary>
    Private Sub LabelPrezziIvaInclusaOFT_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelPrezziIvaInclusaOFT.MouseUp

        ' scrittura in variabile registro di sistema
        ScriviVarInteger("F_Documenti_IvaInclusaOFT", IvaInclusa.Checked.GetHashCode)

    End Sub

    ''' <summary>
    ''' Changing Checked also raises IvaInclusa_CheckedChanged, which relabels the price captions.
    ''' The VAT grid is rebuilt first, then the total.
    ''' </summary>
    Private Sub LabelPrezziIvaInclusaOFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPrezziIvaInclusaOFT.Click
        If IvaInclusa.Checked Then
            IvaInclusa.Checked = False
        Else
            IvaInclusa.Checked = True
        End If
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
    End Sub

    ''' <summary>
    ''' When ModelloX is checked, resets and recolours the rows, reloads the VAT codes, recomputes
    ''' the total and then shows the panel. The panel size follows the form: width is Me.Width - 17
    ''' and height is Me.Height - 311, so a 1280×725 form gives 1263×414. The four anchors keep it
    ''' growing with the form afterwards.
    ''' </summary>
    Private Sub ModelloX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelloX.CheckedChanged
        If ModelloX.Checked Then
            TrasformaDocumento.Visible = False
            DimensionaGrigliaOFT()
            PulisciCampiRigheOFT()
            ColoraSezioniOFT()
            CaricaComboCodiceIvaOFT()
            CalcolaTotaleOFT()

            PanelOFT.Location = New Point(1, 270)
            PanelOFT.Size = New Size(Me.Width - 1280 + 1263, Me.Height - 725 + 414)
            PanelOFT.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

            PanelOFT.Visible = True


        Else
            ' When ModelloX is unchecked, only the panel is hidden. Its fields stay as they were.
            TrasformaDocumento.Visible = True
            PanelOFT.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on every mouse release, whether or not the check state changed. PulisciCampiPerOFT is
    ''' True only for the duration of the PulisciCampi call.
    ''' </summary>
    Private Sub ModelloX_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ModelloX.MouseUp

        PulisciCampiPerOFT = True
        PulisciCampi()
        PulisciCampiPerOFT = False

        CaricaComboCodiceIvaOFT()
        DimensionaGrigliaOFT()
        PulisciCampiRigheOFT()
        ColoraSezioniOFT()

        If ModelloX.Checked Then
            OggettoOFT.Focus()
        Else
            Righe.Focus()
            ' This needs Righe to have at least one row and one column, or the indexer throws.
            Righe.CurrentCell = Righe.Item(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Syncs the toolbar with the current selection, then saves the row and marks the document
    ''' modified. On Error Resume Next skips the lines that fail, for example when SelectionFont is
    ''' Nothing because the selection mixes fonts, and carries on with the next statement. Because
    ''' SelectionChanged calls this, even a caret move sets Modificato to True.
    ''' </summary>
    Public Sub AggiornatbrOpzioniSelezionate()
        On Error Resume Next
        tbrBold.Checked = RigaOFT.SelectionFont.Bold
        tbrItalic.Checked = RigaOFT.SelectionFont.Italic
        tbrUnderline.Checked = RigaOFT.SelectionFont.Underline

        ' The three alignment checks together leave at most one alignment button checked.
        If RigaOFT.SelectionAlignment = HorizontalAlignment.Left Then
            tbrLeft.Checked = True
            tbrCenter.Checked = False
            tbrRight.Checked = False
        End If

        If RigaOFT.SelectionAlignment = HorizontalAlignment.Center Then
            tbrCenter.Checked = True
            tbrLeft.Checked = False
            tbrRight.Checked = False
        End If

        If RigaOFT.SelectionAlignment = HorizontalAlignment.Right Then
            tbrRight.Checked = True
            tbrLeft.Checked = False
            tbrCenter.Checked = False
        End If

        tbrFont.Text = RigaOFT.SelectionFont.Name

        tbrElenchiPuntati.Checked = RigaOFT.SelectionBullet
        ' Clearing the indents when the selection has no bullets means a non-bulleted paragraph
        ' never keeps the 10-pixel indent set by the bullet button.
        If Not RigaOFT.SelectionBullet Then
            RigaOFT.BulletIndent = 0
            RigaOFT.SelectionIndent = 0
        End If

        ' Writes the editor content back into the store at the row shown by the scroll bar, so
        ' toolbar changes reach VRigaOFT.
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)

        Modificato = True
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' fntStyle starts as 0, which is FontStyle.Regular. If the text is bold, bold is dropped;
    ''' otherwise bold is added. Italic and underline are then added back from the current font.
    ''' Example: bold plus italic becomes italic only. When the selection mixes fonts, SelectionFont
    ''' is Nothing and only the toolbar refresh runs.
    ''' </summary>
    Private Sub tbrBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrBold.Click

        Dim oldFont As Font
        Dim fntBold As Font
        Dim fntStyle As System.Drawing.FontStyle

        If Not RigaOFT.SelectionFont Is Nothing Then
            oldFont = RigaOFT.SelectionFont
            If RigaOFT.SelectionFont.Bold Then
                fntStyle = FontStyle.Regular
            Else
                fntStyle = fntStyle Or FontStyle.Bold
            End If
            If RigaOFT.SelectionFont.Italic Then
                fntStyle = fntStyle Or FontStyle.Italic
            End If
            If RigaOFT.SelectionFont.Underline Then
                fntStyle = fntStyle Or FontStyle.Underline
            End If
            fntBold = New Font(oldFont.FontFamily, oldFont.Size, fntStyle)
            RigaOFT.SelectionFont = fntBold
        End If

        AggiornatbrOpzioniSelezionate()

    End Sub
    ''' <summary>
    ''' Uses the same scheme as the bold button, with italic as the toggled flag. Bold and underline
    ''' are kept.
    ''' </summary>
    Private Sub tbrItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrItalic.Click
        'se il testo selezionato contiene già il formato corsivo lo rendo normale e viceversa

        Dim oldFont As Font
        Dim fntItalic As Font
        Dim fntStyle As System.Drawing.FontStyle

        If Not RigaOFT.SelectionFont Is Nothing Then
            oldFont = RigaOFT.SelectionFont
            If RigaOFT.SelectionFont.Italic Then
                fntStyle = FontStyle.Regular
            Else
                fntStyle = fntStyle Or FontStyle.Italic
            End If
            If RigaOFT.SelectionFont.Underline Then
                fntStyle = fntStyle Or FontStyle.Underline
            End If
            If RigaOFT.SelectionFont.Bold Then
                fntStyle = fntStyle Or FontStyle.Bold
            End If
            fntItalic = New Font(oldFont.FontFamily, oldFont.Size, fntStyle)
            RigaOFT.SelectionFont = fntItalic
        End If

        AggiornatbrOpzioniSelezionate()
    End Sub
    ''' <summary>
    ''' Uses the same scheme again, with underline toggled and italic and bold kept.
    ''' </summary>
    Private Sub tbrUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrUnderline.Click

        Dim oldFont As Font
        Dim fntUnderline As Font
        Dim fntStyle As System.Drawing.FontStyle

        If Not RigaOFT.SelectionFont Is Nothing Then
            oldFont = RigaOFT.SelectionFont
            If RigaOFT.SelectionFont.Underline Then
                fntStyle = FontStyle.Regular
            Else
                fntStyle = fntStyle Or FontStyle.Underline
            End If
            If RigaOFT.SelectionFont.Italic Then
                fntStyle = fntStyle Or FontStyle.Italic
            End If
            If RigaOFT.SelectionFont.Bold Then
                fntStyle = fntStyle Or FontStyle.Bold
            End If
            fntUnderline = New Font(oldFont.FontFamily, oldFont.Size, fntStyle)
            RigaOFT.SelectionFont = fntUnderline
        End If

        AggiornatbrOpzioniSelezionate()

    End Sub
    ''' <summary>
    ''' The dialog opens on the selection's font, or with no font when the selection mixes fonts.
    ''' The chosen font replaces family, size and style together.
    ''' </summary>
    Private Sub tbrFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrFont.Click
        If Not RigaOFT.SelectionFont Is Nothing Then
            FontDialog1.Font = RigaOFT.SelectionFont
        Else
            FontDialog1.Font = Nothing
        End If
        FontDialog1.ShowApply = True
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            RigaOFT.SelectionFont = FontDialog1.Font
            tbrFont.Text = FontDialog1.Font.Name
        End If

        AggiornatbrOpzioniSelezionate()


    End Sub
    ''' <summary>
    ''' The three alignment buttons set the paragraph alignment and check only their own button. The
    ''' refresh then reads the alignment back from the editor.
    ''' </summary>
    Private Sub tbrLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrLeft.Click
        RigaOFT.SelectionAlignment = HorizontalAlignment.Left
        tbrLeft.Checked = True
        tbrCenter.Checked = False
        tbrRight.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub
    Private Sub tbrCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrCenter.Click
        RigaOFT.SelectionAlignment = HorizontalAlignment.Center
        tbrCenter.Checked = True
        tbrLeft.Checked = False
        tbrRight.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub
    Private Sub tbrRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrRight.Click
        RigaOFT.SelectionAlignment = HorizontalAlignment.Right
        tbrRight.Checked = True
        tbrLeft.Checked = False
        tbrCenter.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub
    ''' <summary>
    ''' Any exception from the clipboard operation is reported as a disabled function. The same
    ''' applies to cut and paste below.
    ''' </summary>
    Private Sub tbrCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrCopia.Click
        Try
            RigaOFT.Copy()
            AggiornatbrOpzioniSelezionate()
        Catch ex As Exception
            MessageBox.Show("Funzione disabilitata.", "Copia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tbrTaglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrTaglia.Click
        Try
            RigaOFT.Cut()
            AggiornatbrOpzioniSelezionate()
        Catch ex As Exception
            MessageBox.Show("Funzione disabilitata.", "Taglia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub tbrIncolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrIncolla.Click
        Try
            RigaOFT.Paste()
            AggiornatbrOpzioniSelezionate()
        Catch ex As Exception
            MessageBox.Show("Funzione disabilitata.", "Incolla", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' The dialog starts from the editor's ForeColor, not from the selection's colour. The chosen
    ''' colour applies only to the selected text.
    ''' </summary>
    Private Sub tbrColore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrColore.Click
        ColorDialog1.Color = RigaOFT.ForeColor
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            RigaOFT.SelectionColor = ColorDialog1.Color
        End If

        AggiornatbrOpzioniSelezionate()

    End Sub
    Private Sub CopiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaToolStripMenuItem.Click
        ' The toolbar handlers do not read their sender or e arguments, so the values passed here
        ' have no effect.
        tbrCopia_Click("", AcceptButton)
    End Sub
    Private Sub IncollaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncollaToolStripMenuItem.Click
        tbrIncolla_Click("", AcceptButton)
    End Sub
    Private Sub TagliaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagliaToolStripMenuItem.Click
        tbrTaglia_Click("", AcceptButton)
    End Sub
    ''' <summary>
    ''' Toggles bullets on the selection. Bullets are shown with a 10-pixel bullet and selection
    ''' indent, and removing them sets both back to 0.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrElenchiPuntati.Click
        If RigaOFT.SelectionBullet Then
            RigaOFT.BulletIndent = 0
            RigaOFT.SelectionIndent = 0
            RigaOFT.SelectionBullet = False
            tbrElenchiPuntati.Checked = False
        Else
            RigaOFT.BulletIndent = 10
            RigaOFT.SelectionIndent = 10
            RigaOFT.SelectionBullet = True
            tbrElenchiPuntati.Checked = True
        End If

        AggiornatbrOpzioniSelezionate()
    End Sub
    ''' <summary>
    ''' And binds tighter than Or, so this is four cases: Up on the first line, Down on the last
    ''' line, Right at the end of the text and Left at its start. Only those keystrokes are marked
    ''' handled. Arrows with a modifier do not match e.KeyData and pass through.
    ''' </summary>
    Private Sub RigaOFT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RigaOFT.KeyDown
        ' Disabilito tasti direzionali
        If RigaOFT.GetLineFromCharIndex(RigaOFT.SelectionStart) = 0 And e.KeyData = System.Windows.Forms.Keys.Up Or RigaOFT.GetLineFromCharIndex(RigaOFT.SelectionStart) = RigaOFT.GetLineFromCharIndex(RigaOFT.TextLength) And e.KeyData = System.Windows.Forms.Keys.Down Or RigaOFT.SelectionStart = RigaOFT.TextLength And e.KeyData = System.Windows.Forms.Keys.Right Or RigaOFT.SelectionStart = 0 And e.KeyData = System.Windows.Forms.Keys.Left Then
            e.Handled = True
        End If
    End Sub
    Private Sub RigaOFT_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RigaOFT.SelectionChanged
        ' A selection change also saves the row and sets Modificato through the refresh.
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Resets only the toolbar state to the editor's base font, left alignment and no styles. The
    ''' editor content is not touched.
    ''' </summary>
    Public Sub PulisciSelezioniRichText()
        tbrFont.Text = RigaOFT.Font.Name
        tbrLeft.Checked = True
        tbrCenter.Checked = False
        tbrRight.Checked = False
        tbrBold.Checked = False
        tbrItalic.Checked = False
        tbrUnderline.Checked = False
        tbrElenchiPuntati.Checked = False
    End Sub

    ''' <summary>
    ''' Stores the string under the RTF clipboard format in a DataObject and reads it back as a
    ''' string.
    ''' </summary>
    Private Function COnvertiTextToRTF(ByVal RTFtext As String) As String
        Dim dataObj As New DataObject
        dataObj.SetData(DataFormats.Rtf, RTFtext)
        Return CStr(dataObj.GetData(DataFormats.Rtf))
    End Function

    ''' <summary>
    ''' The flag makes this handler do nothing while IvaInclusa_CheckedChanged sets the combo text.
    ''' Otherwise that text change would toggle IvaInclusa back. The article grid is refreshed only
    ''' when it is visible. The column values are computed before the totals, and the new mode is
    ''' saved per document under a key built from CodiceDocumento, as 1 or 0.
    ''' </summary>
    Private Sub ComboPrezziIvaInclusa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPrezziIvaInclusa.SelectedIndexChanged

        If NonFareSelectIndexChangedComboPrezziIvaInclusa Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Inversione dello stato del checkbox IVA INCLUSA in funzione scelta combobox
        If IvaInclusa.Checked Then
            IvaInclusa.Checked = False
        Else
            IvaInclusa.Checked = True
        End If

        If GroupBoxArticoli.Visible Then
            AggiornaGrigliaArticoli()
        End If

        ValorizzaColonnePerCalcoli()
        CalcolaTotali()

        ' Scrittura valore IvaInclusa su registro di windows
        ScriviVarInteger("F_Documenti_IvaInclusa_" & CodiceDocumento.Text, IvaInclusa.Checked.GetHashCode)

        If IvaInclusa.Checked Then
            MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA INCLUSA", MsgBoxStyle.Exclamation)
        Else
            MsgBox("Attenzione, abilitata modalità di inserimento prezzi: IVA ESCLUSA", MsgBoxStyle.Exclamation)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sets the guard before changing the combo text so that
    ''' ComboPrezziIvaInclusa_SelectedIndexChanged returns at once, and clears it afterwards. The
    ''' captions and the total column header then match the mode.
    ''' </summary>
    Private Sub IvaInclusa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IvaInclusa.CheckedChanged
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
        If IvaInclusa.Checked = True Then
            ComboPrezziIvaInclusa.Text = "Iva Inclusa €"
            ColumnPrezzoTotale.HeaderText = "Tot. Ivato €"
            LabelPrezziIvaInclusaOFT.Text = "Ivato:"
            LabelModalitaPrezzi.Text = """IVA INCLUSA"""
        Else
            ComboPrezziIvaInclusa.Text = "Imponibile €"
            ColumnPrezzoTotale.HeaderText = "Totale €"
            LabelPrezziIvaInclusaOFT.Text = "Impon.:"
            LabelModalitaPrezzi.Text = """IVA ESCLUSA"""
        End If
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        F_ComunicazioneDataBaseWeb.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs as a one-shot timer: each Start gives a single delayed refresh of the article grid,
    ''' after which the timer stops.
    ''' </summary>
    Private Sub TimerGrigliaArticoli_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGrigliaArticoli.Tick
        AggiornaGrigliaArticoli()
        TimerGrigliaArticoli.Stop()
    End Sub

    ''' <summary>
    ''' Toggles the parameters box and swaps the button image to match. The width follows the form
    ''' as Me.Width - 722, so a 1280-wide form gives 558.
    ''' </summary>
    Private Sub VisualizzaOpzioniDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaOpzioniDocumento.Click
        If Not GroupBoxParametriDocumento.Visible Then
            GroupBoxParametriDocumento.Location = New Point(497, 54)
            GroupBoxParametriDocumento.Size = New Size(Me.Width - 1280 + 558, 214)
            GroupBoxParametriDocumento.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            VisualizzaOpzioniDocumento.Image = ImmagineChiudiParametriDocumento.Image
            GroupBoxParametriDocumento.Visible = True
        Else
            VisualizzaOpzioniDocumento.Image = ImmagineApriParametriDocumento.Image
            GroupBoxParametriDocumento.Visible = False
        End If
    End Sub

    Private Sub TabBancaPagamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabBancaPagamento.SelectedIndexChanged
        ' Changing tab always closes the parameters box and resets the button image.
        VisualizzaOpzioniDocumento.Image = ImmagineApriParametriDocumento.Image
        GroupBoxParametriDocumento.Visible = False
    End Sub

    Private Sub OpzioniStampaDocumentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The options dialog opens only when the print format text is exactly "A4 - Completo".
        If Not FormatoStampa.Text = "A4 - Completo" Then
            MsgBox("Opzioni di stampa non modificabili per formati diversi da ""A4 - Completo""")
        Else
            F_OpzioniStampaDocumento.ShowDialog()
        End If
    End Sub

    Private Sub StampaFoglioAdesivoPerPaccoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaFoglioAdesivoPerPaccoToolStripMenuItem.Click
        ' A label is not built without a company name.
        If RagioneSociale.Text = "" Then
            MsgBox("Attenzione la ragione sociale dell'intestatario del documento dev'essere valorizzata!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Fills the shared label globals before F_Etichette opens: the street goes on the second
        ' line, and the postcode, town, province in brackets when present and country after " - "
        ' when present go on the third. The fourth line is cleared so that no text is left from an
        ' earlier label.
        g_RagioneSocialeEtichettePacchi = RagioneSociale.Text

        g_Riga1EtichettePacchi = Indirizzo.Text
        If Not Trim(Provincia.Text) = "" Then
            g_Riga2EtichettePacchi = Cap.Text & " " & Comune.Text & " (" & Provincia.Text & ")"
        Else
            g_Riga2EtichettePacchi = Cap.Text & " " & Comune.Text
        End If

        If Not Stato.Text = "" Then g_Riga2EtichettePacchi = g_Riga2EtichettePacchi & " - " & Stato.Text
        g_Riga3EtichettePacchi = ""

        ' The notes option is hidden before the dialog is shown modally.
        F_Etichette.StampaNoteEtichettaPacco.Visible = False
        F_Etichette.ShowDialog()
    End Sub

    Private Sub VisualizzaSeriali_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaSeriali.CheckedChanged

    End Sub

    Private Sub GrigliaTotaleArticoli_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaTotaliImporti.MouseUp
        ' The totals grid is read-only in use, so both mouse release and any selection change
        ' clear the selection and no cell stays highlighted.
        GrigliaTotaliImporti.ClearSelection()
    End Sub

    Private Sub GrigliaTotaleArticoli_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaTotaliImporti.SelectionChanged
        GrigliaTotaliImporti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the totals grid from scratch. It unbinds any data source and removes all columns,
    ''' then adds a left-aligned 109-pixel label column and a right-aligned amount column that fills
    ''' the remaining width. Both columns are set as not sortable so that their order stays fixed.
    ''' </summary>
    Public Sub DimensionaGrigliaTotaliImporti()

        Dim ColonnaLabel, ColonnaImporto As DataGridViewTextBoxColumn

        With GrigliaTotaliImporti

            ' Cancello la griglia di tutto

            .DataSource = Nothing
            .RowCount = 1
            .ColumnCount = 0
            .Refresh()


            ColonnaLabel = New DataGridViewTextBoxColumn
            With ColonnaLabel
                .HeaderText = "Label"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 109
            End With

            ColonnaImporto = New DataGridViewTextBoxColumn
            With ColonnaImporto
                .HeaderText = "Totale"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 81
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            ' Inserimento Controlli nella griglia
            .Columns.Insert(0, ColonnaLabel)
            .Columns.Insert(1, ColonnaImporto)

            ' Imposto Colonne NON Ordinabili
            For Scorri As Integer = 0 To 1
                .Columns(Scorri).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' The grid ends with exactly two columns and three empty rows.
            .RowCount = 3

        End With
    End Sub

End Class
