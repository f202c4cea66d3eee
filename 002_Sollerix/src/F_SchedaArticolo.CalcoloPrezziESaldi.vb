' Keeps the article form's price fields, stock balances and related controls in step with the
' user's typing and with the database. Each price pair (purchase and five sale prices) is
' recalculated from whichever side, net or VAT-inclusive, its checkbox marks as the source, on
' every key release in either box, and CalcolaPrezzi runs all six in turn. CalcolaSaldiArticolo
' runs two queries on TabellaMovimentiArticoli through the shared ConnessioneDB, closing the first
' reader before the second runs, to fill stock, committed and ordered quantities. The code-change
' checks compare the code stored under the current Indice with the Codice box, then look for
' movements or bill-of-materials rows under the old code. Key handlers turn a typed period into a
' comma, and several handlers raise the Modificato flag.
Imports System.Data.OleDb
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the apply button's tooltip so it quotes the markup exactly as typed. The button is
    ''' enabled only when ConvertiInNumero returns something other than zero for the markup text.
    ''' </summary>
    Private Sub RicaricoVendita3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RicaricoVendita3.TextChanged
        ' Static keeps a single ToolTip alive across calls of this handler, so each keystroke
        ' updates the same tooltip instead of creating a new one.
        Static toolTip1 As New ToolTip

        toolTip1.SetToolTip(ApplicaRicaricoVendita3, "Calcola il prezzo di vendita 3 ricaricando il prezzo d'acquisto del " & RicaricoVendita3.Text & " %")

        If ConvertiInNumero(RicaricoVendita3.Text) = 0 Then
            ApplicaRicaricoVendita3.Enabled = False
        Else
            ApplicaRicaricoVendita3.Enabled = True
        End If

        ' Every edit of the markup marks the form as changed, even when the resulting value is the
        ' same as before.
        Modificato = True

    End Sub

    ''' <summary>
    ''' Same tooltip and enable rule as markup 3, applied to sale price 4 and its apply button.
    ''' </summary>
    Private Sub RicaricoVendita4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RicaricoVendita4.TextChanged
        Static toolTip1 As New ToolTip

        toolTip1.SetToolTip(ApplicaRicaricoVendita4, "Calcola il prezzo di vendita 4 ricaricando il prezzo d'acquisto del " & RicaricoVendita4.Text & " %")

        If ConvertiInNumero(RicaricoVendita4.Text) = 0 Then
            ApplicaRicaricoVendita4.Enabled = False
        Else
            ApplicaRicaricoVendita4.Enabled = True
        End If

        Modificato = True

    End Sub

    ''' <summary>
    ''' Same tooltip and enable rule as markup 3, applied to sale price 5 and its apply button.
    ''' </summary>
    Private Sub RicaricoVendita5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RicaricoVendita5.TextChanged
        Static toolTip1 As New ToolTip

        toolTip1.SetToolTip(ApplicaRicaricoVendita5, "Calcola il prezzo di vendita 5 ricaricando il prezzo d'acquisto del " & RicaricoVendita5.Text & " %")

        If ConvertiInNumero(RicaricoVendita5.Text) = 0 Then
            ApplicaRicaricoVendita5.Enabled = False
        Else
            ApplicaRicaricoVendita5.Enabled = True
        End If

        Modificato = True

    End Sub

    ''' <summary>
    ''' Character code 46 is the period; it is swapped for a comma before the key reaches the box,
    ''' and every other key passes through unchanged. The discount handlers below repeat this body,
    ''' one per field.
    ''' </summary>
    Private Sub Sconto1Acquisto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Acquisto.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto1Vendita1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Vendita1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto1Vendita2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Vendita2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto1Vendita3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Vendita3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto1Vendita4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Vendita4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto1Vendita5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Vendita5.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    ''' <summary>
    ''' Second purchase discount, with the same period-to-comma swap as the first.
    ''' </summary>
    Private Sub Sconto2Acquisto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Acquisto.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto2Vendita1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Vendita1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto2Vendita2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Vendita2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto2Vendita3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Vendita3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub Sconto2Vendita4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Vendita4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    ''' <summary>
    ''' Last of the discount handlers; each field needs its own handler because each Handles clause
    ''' names a single control.
    ''' </summary>
    Private Sub Sconto2Vendita5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Vendita5.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If

    End Sub

    ''' <summary>
    ''' Fills Giacenza, Impegnati, GiacenzaFisica and the two ordered-quantity boxes from the
    ''' movement rows for the code in Codice, using g_DecimaliQta for every quantity. When
    ''' g_GestioneImpegnato is off, Impegnati and GiacenzaFisica are left as they were.
    ''' </summary>
    Public Sub CalcolaSaldiArticolo()
        Dim ComandoSql As New OleDbCommand
        Dim TotaleCarico, TotaleScarico, TotaleOrdinatiAFornitore, TotaleOrdinatiPerCliente, TotaleImpegnato As Double
        Dim MyReaderArticoli, MyReaderTestata As OleDbDataReader

        ' A blank or all-space code returns at once, so none of the balance boxes are touched and
        ' they keep whatever they showed before.
        If Trim(Codice.Text) = "" Then
            Exit Sub
        End If


        ' Load, unload and commit totals are restricted to the warehouse in g_CodiceMagazzino. The
        ' ordered totals computed further down carry no warehouse filter.
        g_Comando = "Select sum(Carica) as TotaleCarico, sum(Scarica) as TotaleScarico, sum(Impegna) as TotaleImpegnati  from TabellaMovimentiArticoli where Codice = '" & ConvertiInStringa(Codice.Text) & "' and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "'"
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        MyReaderArticoli = ComandoSql.ExecuteReader

        ' SUM over no matching rows still returns one row whose columns are NULL, so the IsDBNull
        ' checks are what normally yield zero. The Else branch covers a reader that returns no row
        ' at all.
        If MyReaderArticoli.HasRows = True Then

            MyReaderArticoli.Read()

            If IsDBNull(MyReaderArticoli("TotaleCarico")) = False Then
                TotaleCarico = MyReaderArticoli("TotaleCarico")
            Else
                TotaleCarico = 0
            End If

            If IsDBNull(MyReaderArticoli("TotaleScarico")) = False Then
                TotaleScarico = MyReaderArticoli("TotaleScarico")
            Else
                TotaleScarico = 0
            End If

            If IsDBNull(MyReaderArticoli("TotaleImpegnati")) = False Then
                TotaleImpegnato = MyReaderArticoli("TotaleImpegnati")
            Else
                TotaleImpegnato = 0
            End If

        Else
            TotaleCarico = 0
            TotaleScarico = 0
            TotaleImpegnato = 0
        End If

        ' With commitment handling on, committed quantity is taken out of available stock: carico
        ' 50, scarico 20 and impegnato 5 give Giacenza 25 and Impegnati 5. With it off, the same
        ' data gives Giacenza 30.
        If g_GestioneImpegnato = True Then
            Giacenza.Text = FormatNumber(TotaleCarico - TotaleScarico - TotaleImpegnato, g_DecimaliQta)
            Impegnati.Text = FormatNumber(TotaleImpegnato, g_DecimaliQta)
        Else
            Giacenza.Text = FormatNumber(TotaleCarico - TotaleScarico, g_DecimaliQta)
        End If

        ' Closed before ComandoSql is reused, because an OleDb connection cannot run a second
        ' command while a data reader on it is still open.
        MyReaderArticoli.Close()

        ' For each side, the ordered quantity is the sum of the ordered amounts minus TotaleEvasi,
        ' summed only over rows where that side's amount is positive, with NULLs counted as zero.
        ' Customer rows of 10 (evasi 4) and 5 (evasi NULL) give 15 - 4 = 11.
        g_Comando = "Select SUM(IIF(ISNULL([OrdinaPerCliente]),0,[OrdinaPerCliente])) - SUM(IIF(OrdinaPerCliente > 0, IIF(ISNULL([TotaleEvasi]),0,[TotaleEvasi]), 0)) as TotaleOrdinatiPerCliente,SUM(IIF(ISNULL([OrdinaAFornitore]),0,[OrdinaAFornitore])) - SUM(IIF(OrdinaAFornitore > 0, IIF(ISNULL([TotaleEvasi]),0,[TotaleEvasi]), 0)) as TotaleOrdinatiAFornitore " _
        & " from TabellaMovimentiArticoli where Codice = '" & ConvertiInStringa(Codice.Text) & "' "
        ' When g_ArchivioinCloud is set, this query is rewritten by TraduciQueryPerSQL before it
        ' runs; the first query is sent as written.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        MyReaderTestata = ComandoSql.ExecuteReader

        If MyReaderTestata.HasRows = True Then

            MyReaderTestata.Read()

            If IsDBNull(MyReaderTestata("TotaleOrdinatiPerCliente")) = False Then
                TotaleOrdinatiPerCliente = MyReaderTestata("TotaleOrdinatiPerCliente")
            Else
                TotaleOrdinatiPerCliente = 0
            End If

            If IsDBNull(MyReaderTestata("TotaleOrdinatiAFornitore")) = False Then
                TotaleOrdinatiAFornitore = MyReaderTestata("TotaleOrdinatiAFornitore")
            Else
                TotaleOrdinatiAFornitore = 0
            End If

        Else
            TotaleOrdinatiPerCliente = 0
            TotaleOrdinatiAFornitore = 0
        End If

        ' Both ordered boxes are always written, with zero when nothing was found, unlike
        ' Impegnati, which depends on g_GestioneImpegnato.
        OrdinatiPerCliente.Text = FormatNumber(TotaleOrdinatiPerCliente, g_DecimaliQta)
        OrdinatiAFornitore.Text = FormatNumber(TotaleOrdinatiAFornitore, g_DecimaliQta)

        MyReaderTestata.Close()

        ' GiacenzaFisica is rebuilt from the already formatted Giacenza and Impegnati texts, so it
        ' relies on ConvertiInNumero reading back FormatNumber output. From the earlier figures,
        ' 25 + 5 gives 30, which equals carico minus scarico.
        If g_GestioneImpegnato = True Then
            GiacenzaFisica.Text = FormatNumber(ConvertiInNumero(Giacenza.Text) + ConvertiInNumero(Impegnati.Text), g_DecimaliQta)
        End If

    End Sub


    ''' <summary>
    ''' Returns True when at least one movement row exists for the given code, in any warehouse.
    ''' HasRows alone decides the result; the Read call does not change it.
    ''' </summary>
    Public Function EsistenzaMovimentiArticolo(ByVal CodiceArticoloTMP As String) As Boolean
        Dim ComandoSql As New OleDbCommand

        ' Starts as False, so a code with no rows returns False.
        EsistenzaMovimentiArticolo = False

        g_Comando = "Select Indice from TabellaMovimentiArticoli where Codice =  '" & ConvertiInStringa(CodiceArticoloTMP) & "' "
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB


        Dim MyReaderArticoli As OleDbDataReader

        MyReaderArticoli = ComandoSql.ExecuteReader

        If MyReaderArticoli.HasRows = True Then

            MyReaderArticoli.Read()

            EsistenzaMovimentiArticolo = True

        End If

        MyReaderArticoli.Close()

    End Function

    ''' <summary>
    ''' Returns True when the code appears as CodiceArticolo in at least one TabellaDistintaBase
    ''' row, with the same HasRows test as the movement check.
    ''' </summary>
    Public Function EsistenzaArticoloInDistintaBase(ByVal CodiceArticoloTMP As String) As Boolean
        Dim ComandoSql As New OleDbCommand

        EsistenzaArticoloInDistintaBase = False

        g_Comando = "Select Indice from TabellaDistintaBase where CodiceArticolo = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB


        Dim MyReaderArticoli As OleDbDataReader

        MyReaderArticoli = ComandoSql.ExecuteReader

        If MyReaderArticoli.HasRows = True Then

            MyReaderArticoli.Read()

            EsistenzaArticoloInDistintaBase = True

        End If

        MyReaderArticoli.Close()

    End Function


    ''' <summary>
    ''' Reports whether the saved article's code has been edited while the old code already has
    ''' movements. It reads the code stored under the current Indice and, if that differs from the
    ''' Codice box, asks EsistenzaMovimentiArticolo about the stored code.
    ''' </summary>
    Public Function ModificatoCodiceArticoloConMovimenti() As Boolean
        Dim ComandoSql As New OleDbCommand
        Dim CodiceArticoloPrecedente As String

        ModificatoCodiceArticoloConMovimenti = False

        CodiceArticoloPrecedente = ""

        ' Val turns an empty or non-numeric Indice into 0. If no row matches,
        ' CodiceArticoloPrecedente stays empty and the function returns False.
        g_Comando = "Select Codice from TabellaArticoli where Indice = " & Val(Indice.Text) & " "
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        Dim MyReaderArticoli As OleDbDataReader

        MyReaderArticoli = ComandoSql.ExecuteReader

        If MyReaderArticoli.HasRows = True Then

            MyReaderArticoli.Read()

            ' If the stored code is A01 and the box holds A02, A01 becomes the previous code
            ' checked below. If both hold A01, no change is reported.
            If MyReaderArticoli("Codice") <> Codice.Text Then
                CodiceArticoloPrecedente = MyReaderArticoli("Codice")
            End If

        End If

        ' Must be closed before EsistenzaMovimentiArticolo opens its own reader on the same
        ' connection.
        MyReaderArticoli.Close()

        If CodiceArticoloPrecedente <> "" Then
            If EsistenzaMovimentiArticolo(CodiceArticoloPrecedente) = True Then
                ModificatoCodiceArticoloConMovimenti = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Same steps as ModificatoCodiceArticoloConMovimenti, except that the previous code is looked
    ''' up in the bill of materials instead of the movements.
    ''' </summary>
    Public Function ModificatoCodiceArticoloConEsistenzaInDistintaBase() As Boolean
        Dim ComandoSql As New OleDbCommand
        Dim CodiceArticoloPrecedente As String

        ModificatoCodiceArticoloConEsistenzaInDistintaBase = False

        CodiceArticoloPrecedente = ""

        g_Comando = "Select Codice from TabellaArticoli where Indice = " & Val(Indice.Text) & " "
        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        Dim MyReaderArticoli As OleDbDataReader

        MyReaderArticoli = ComandoSql.ExecuteReader

        If MyReaderArticoli.HasRows = True Then

            MyReaderArticoli.Read()

            If MyReaderArticoli("Codice") <> Codice.Text Then
                CodiceArticoloPrecedente = MyReaderArticoli("Codice")
            End If

        End If

        ' Closed before EsistenzaArticoloInDistintaBase runs its own query on ConnessioneDB.
        MyReaderArticoli.Close()

        If CodiceArticoloPrecedente <> "" Then
            If EsistenzaArticoloInDistintaBase(CodiceArticoloPrecedente) = True Then
                ModificatoCodiceArticoloConEsistenzaInDistintaBase = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Brings up F_Magazzino restored to normal size with the cursor in its Codice box.
    ''' </summary>
    Private Sub Ricerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ricerca.Click
        ' Resume Next skips any step that fails, so a failure in showing, restoring or focusing
        ' the form does not stop the others. GoTo 0 restores normal error handling before
        ' returning.
        On Error Resume Next

        F_Magazzino.Show()
        F_Magazzino.WindowState = FormWindowState.Normal
        F_Magazzino.Codice.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One handler serves two checkboxes and only marks the form as changed. It is tied to MouseUp,
    ''' so a toggle made from the keyboard does not pass through here.
    ''' </summary>
    Private Sub ArticoloAttivo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ArticoloAttivo.MouseUp, EscludiDaStampaListino.MouseUp
        Modificato = True
    End Sub

    Private Sub NonMovimentaMagazzino_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NonMovimentaMagazzino.MouseUp

        ' NoAggiornaActivate stays True for the whole handler, including while the message box is
        ' open, and is set back to False at the end.
        NoAggiornaActivate = True

        Modificato = True

        ' The warning appears only when the article already has movements and
        ' ArticoloCheNonMovimentaMagazzino returns False for it. And, unlike AndAlso, evaluates
        ' both database calls every time.
        If EsistenzaMovimentiArticolo(Codice.Text) = True And ArticoloCheNonMovimentaMagazzino(Codice.Text) = False Then
            MsgBox("Attenzione, l'articolo è già stato inserito in alcuni documenti quindi potrebbero crearsi delle incongruenze nel calcolo della giacenza!", MsgBoxStyle.Exclamation)
        End If


        ' A zero Indice leaves Giacenza directly editable and the manual-quantity button off.
        ' Otherwise Giacenza is locked and greyed, and the manual button is offered only while
        ' NonMovimentaMagazzino is unchecked.
        If Val(Indice.Text) = 0 Then
            ModificaQuantitaManualmente.Enabled = False
            Giacenza.Enabled = True
            Giacenza.BackColor = Color.White
        Else
            If NonMovimentaMagazzino.Checked = True Then
                ModificaQuantitaManualmente.Enabled = False

            Else
                ModificaQuantitaManualmente.Enabled = True

            End If
            Giacenza.Enabled = False
            Giacenza.BackColor = Color.WhiteSmoke
        End If

        NoAggiornaActivate = False

    End Sub

    ''' <summary>
    ''' Runs the six price recalculations in turn. Each one reads only its own boxes plus CodiceIva,
    ''' so the order does not change the results.
    ''' </summary>
    Public Sub CalcolaPrezzi()

        CalcolaPrezzoAcquisto()
        CalcolaPrezzoVendita1()
        CalcolaPrezzoVendita2()
        CalcolaPrezzoVendita3()
        CalcolaPrezzoVendita4()
        CalcolaPrezzoVendita5()

    End Sub

    ''' <summary>
    ''' The two checkboxes pick the source side. PredefinitoAcquisto derives the VAT-inclusive price
    ''' from the net price, and PredefinitoAcquistoIvato derives the net price from the
    ''' VAT-inclusive one. With neither checked nothing changes; with both checked, net feeds gross
    ''' and the new gross is divided back into net.
    ''' </summary>
    Public Sub CalcolaPrezzoAcquisto()
        Dim Moltiplicazione As Double

        If PredefinitoAcquisto.Checked = True Then
            ' Gross is net plus net / 100 times the rate that TrovaValoreCodiceIva returns for
            ' CodiceIva: net 100 at rate 22 gives 100 + 1 × 22 = 122, rounded to g_DecimaliPrezzo.
            PrezzoAcquistoIvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoAcquisto.Text) + ConvertiInNumero(PrezzoAcquisto.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            ' A zero result is shown as an empty box, not as a formatted zero.
            If ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) = 0 Then
                PrezzoAcquistoIvaInclusa.Text = ""
            End If
        End If

        If PredefinitoAcquistoIvato.Checked = True Then
            ' Moltiplicazione is 1 plus the rate as a fraction. Gross 122 at rate 22 gives 122 /
            ' 1.22 = 100.
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoAcquisto.Text = FormatNumber(ConvertiInNumero(PrezzoAcquistoIvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoAcquisto.Text) = 0 Then
                PrezzoAcquisto.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule as the purchase price, applied to sale price 1 and its VAT-inclusive box.
    ''' </summary>
    Public Sub CalcolaPrezzoVendita1()
        Dim Moltiplicazione As Double


        If PredefinitoVendita1.Checked = True Then
            PrezzoVendita1IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoVendita1.Text) + ConvertiInNumero(PrezzoVendita1.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) = 0 Then
                PrezzoVendita1IvaInclusa.Text = ""
            End If
        End If

        If PredefinitoVendita1Ivato.Checked = True Then
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoVendita1.Text = FormatNumber(ConvertiInNumero(PrezzoVendita1IvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita1.Text) = 0 Then
                PrezzoVendita1.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule, applied to sale price 2 and PrezzoVendita2IvaInclusa.
    ''' </summary>
    Public Sub CalcolaPrezzoVendita2()
        Dim Moltiplicazione As Double

        If PredefinitoVendita2.Checked = True Then
            PrezzoVendita2IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoVendita2.Text) + ConvertiInNumero(PrezzoVendita2.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) = 0 Then
                PrezzoVendita2IvaInclusa.Text = ""
            End If
        End If

        If PredefinitoVendita2Ivato.Checked = True Then
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoVendita2.Text = FormatNumber(ConvertiInNumero(PrezzoVendita2IvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita2.Text) = 0 Then
                PrezzoVendita2.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule, applied to sale price 3 and PrezzoVendita3IvaInclusa.
    ''' </summary>
    Public Sub CalcolaPrezzoVendita3()
        Dim Moltiplicazione As Double

        If PredefinitoVendita3.Checked = True Then
            PrezzoVendita3IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoVendita3.Text) + ConvertiInNumero(PrezzoVendita3.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) = 0 Then
                PrezzoVendita3IvaInclusa.Text = ""
            End If
        End If

        If PredefinitoVendita3Ivato.Checked = True Then
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoVendita3.Text = FormatNumber(ConvertiInNumero(PrezzoVendita3IvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita3.Text) = 0 Then
                PrezzoVendita3.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule, applied to sale price 4 and PrezzoVendita4IvaInclusa.
    ''' </summary>
    Public Sub CalcolaPrezzoVendita4()
        Dim Moltiplicazione As Double

        If PredefinitoVendita4.Checked = True Then
            PrezzoVendita4IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoVendita4.Text) + ConvertiInNumero(PrezzoVendita4.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) = 0 Then
                PrezzoVendita4IvaInclusa.Text = ""
            End If
        End If

        If PredefinitoVendita4Ivato.Checked = True Then
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoVendita4.Text = FormatNumber(ConvertiInNumero(PrezzoVendita4IvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita4.Text) = 0 Then
                PrezzoVendita4.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-way rule, applied to sale price 5 and PrezzoVendita5IvaInclusa.
    ''' </summary>
    Public Sub CalcolaPrezzoVendita5()
        Dim Moltiplicazione As Double

        If PredefinitoVendita5.Checked = True Then
            PrezzoVendita5IvaInclusa.Text = FormatNumber(ConvertiInNumero(PrezzoVendita5.Text) + ConvertiInNumero(PrezzoVendita5.Text) / 100 * TrovaValoreCodiceIva(CodiceIva.Text), g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) = 0 Then
                PrezzoVendita5IvaInclusa.Text = ""
            End If
        End If

        If PredefinitoVendita5Ivato.Checked = True Then
            Moltiplicazione = 1 + (TrovaValoreCodiceIva(CodiceIva.Text)) / 100
            PrezzoVendita5.Text = FormatNumber(ConvertiInNumero(PrezzoVendita5IvaInclusa.Text) / Moltiplicazione, g_DecimaliPrezzo)
            If ConvertiInNumero(PrezzoVendita5.Text) = 0 Then
                PrezzoVendita5.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is shared with ValoreCampoCalcolato, so that box gets the same period-to-comma
    ''' swap.
    ''' </summary>
    Private Sub PrezzoAcquistoIvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoAcquistoIvaInclusa.KeyPress, ValoreCampoCalcolato.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    ''' <summary>
    ''' The VAT-inclusive sale boxes each have their own copy of the same swap.
    ''' </summary>
    Private Sub PrezzoVendita1IvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita1IvaInclusa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub PrezzoVendita2IvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita2IvaInclusa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub PrezzoVendita3IvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita3IvaInclusa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub PrezzoVendita4IvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita4IvaInclusa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub PrezzoVendita5IvaInclusa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita5IvaInclusa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    ''' <summary>
    ''' Recalculating on KeyUp updates the linked box after every key release, so it follows the
    ''' value while it is still being typed.
    ''' </summary>
    Private Sub PrezzoAcquisto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoAcquisto.KeyUp
        CalcolaPrezzoAcquisto()
    End Sub

    Private Sub PrezzoVendita1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita1.KeyUp
        CalcolaPrezzoVendita1()
    End Sub

    Private Sub PrezzoVendita2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita2.KeyUp
        CalcolaPrezzoVendita2()
    End Sub

    Private Sub PrezzoVendita3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita3.KeyUp
        CalcolaPrezzoVendita3()
    End Sub

    Private Sub PrezzoVendita4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita4.KeyUp
        CalcolaPrezzoVendita4()
    End Sub

    Private Sub PrezzoVendita5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita5.KeyUp
        CalcolaPrezzoVendita5()
    End Sub

    ''' <summary>
    ''' Keys in the VAT-inclusive box call the same routine as the net box. Which box gets
    ''' overwritten depends on the checkboxes, not on which box was typed in.
    ''' </summary>
    Private Sub PrezzoAcquistoIvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoAcquistoIvaInclusa.KeyUp
        CalcolaPrezzoAcquisto()
    End Sub

    Private Sub PrezzoVendita1IvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita1IvaInclusa.KeyUp
        CalcolaPrezzoVendita1()
    End Sub

    Private Sub PrezzoVendita2IvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita2IvaInclusa.KeyUp
        CalcolaPrezzoVendita2()
    End Sub

    Private Sub PrezzoVendita3IvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita3IvaInclusa.KeyUp
        CalcolaPrezzoVendita3()
    End Sub

    Private Sub PrezzoVendita4IvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita4IvaInclusa.KeyUp
        CalcolaPrezzoVendita4()
    End Sub

    ''' <summary>
    ''' The last pair, wired the same way, so every price box on the form triggers its own row's
    ''' recalculation.
    ''' </summary>
    Private Sub PrezzoVendita5IvaInclusa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoVendita5IvaInclusa.KeyUp
        CalcolaPrezzoVendita5()
    End Sub

End Class
