' Expands a kit article in the service sheet grid into its component rows, read from the bill of
' materials in their stored order. The kit's settings decide two things: whether components
' replace the kit row or go below it, and how each component's price is found. Each row gets a
' code, description, unit, quantity, VAT code, price, total and warehouse. When the kit row is
' hidden, the blank row left after the last component is removed at the end. Errors close the
' reader and show a message.
Imports System.Data.OleDb

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the RigheAssistenza column that gets the warehouse code and its description on each
    ''' component row.
    ''' </summary>
    Public Const NumColCodiceMagazzino As Integer = 18

    Public Sub InserisciArticoliCollegatiKIT(ByVal CodiceArticoloKIT As String, ByVal NumeroRigaArticoloKIT As Integer)
        '-------------------------------------------------------------------------------------
        'funzione che aggiunge gli articoli collegati al codice articolo KIT e che vengono
        'selezionati da finestra
        '-------------------------------------------------------------------------------------
        On Error GoTo GestioneErrore
        Dim RSInserimento As New OleDbCommand

        Dim NascondiCodiceETesto As Boolean
        Dim NonNascondiDettagli As Integer

        ' Components are read in Ordinamento order, so the grid rows follow that order.
        g_Comando = "Select * from TabellaDistintaBase where " & _
                    "CodiceArticoloComposto = ? ORDER BY Ordinamento "
        RSInserimento.CommandText = g_Comando
        RSInserimento.Parameters.AddWithValue("@CodiceArticoloComposto", ConvertiInStringa(CodiceArticoloKIT))
        RSInserimento.Connection = ConnessioneDB
        Dim RSRowSelect As OleDbDataReader
        RSRowSelect = RSInserimento.ExecuteReader

        ' A value of 1 in NascondiCodiceEDescrizioneKIT means the kit row itself is replaced by
        ' its components.
        If Not (Val(TrovaDatiDistintaBaseArticolo(CodiceArticoloKIT, "NascondiCodiceEDescrizioneKIT")) = 1) Then
            NascondiCodiceETesto = False
        Else
            NascondiCodiceETesto = True
        End If

        ' Starting offset from the kit row: 0 makes the first component overwrite the kit row, 1
        ' starts the components just below it.
        If NascondiCodiceETesto = True Then
            NonNascondiDettagli = 0
        Else
            NonNascondiDettagli = 1
        End If

        Dim TipoPrezziArticoloKIT As String

        ' Read once before the loop, this kit-level setting decides how every component's price is
        ' taken.
        TipoPrezziArticoloKIT = TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloKIT), "TipologiaPrezziDistinta")

        If Not RSRowSelect Is Nothing AndAlso RSRowSelect.HasRows = True Then
            Do While RSRowSelect.Read = True
                Dim RigaAggiunta As Integer
                ' Example: the kit is on row 5 and hidden, with 3 components. They are written to
                ' rows 5, 6 and 7. If the kit is visible, they go to rows 6, 7 and 8.
                RigaAggiunta = NumeroRigaArticoloKIT + NonNascondiDettagli

                If NascondiCodiceETesto = False Then
                    ' When the kit row stays visible, a row is inserted at the target before
                    ' writing, so the rows below the kit move down instead of being overwritten.
                    RigheAssistenza.Rows.Insert(RigaAggiunta, 1)
                End If

                RigheAssistenza.Rows(RigaAggiunta).Cells(0).Value = RSRowSelect("CodiceArticolo")
                RigheAssistenza.Rows(RigaAggiunta).Cells(1).Value = RSRowSelect("DescrizioneArticolo")
                RigheAssistenza.Rows(RigaAggiunta).Cells(2).Value = RSRowSelect("UMArticolo")
                ' A nonzero quantity in the input box scales each component, so 2 per kit times 3
                ' gives 6.
                If Not ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) = 0 Then
                    RigheAssistenza.Rows(RigaAggiunta).Cells(3).Value = FormatNumber(RSRowSelect("QuantitaArticolo") * ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text), g_DecimaliQta)
                Else
                    RigheAssistenza.Rows(RigaAggiunta).Cells(3).Value = FormatNumber(RSRowSelect("QuantitaArticolo"), g_DecimaliQta)
                End If

                ' The VAT code is set before the price because the VAT-inclusive step below reads
                ' it from cell 8.
                RigheAssistenza.Rows(RigaAggiunta).Cells(8).Value = TrovaDatiArticolo(RSRowSelect("CodiceArticolo"), "CodiceIva")

                ' Manual pricing, or list pricing with no list given, uses the stored component
                ' price, or a blank if it is null. Any other case looks the price up in the
                ' component's list.
                If TipoPrezziArticoloKIT = "Manuali" Or (TipoPrezziArticoloKIT = "Da Listino" And RSRowSelect("Listino") = "") Then
                    RigheAssistenza.Rows(RigaAggiunta).Cells(4).Value = If(IsDBNull(RSRowSelect("PrezzoArticolo")), "", FormatNumber(RSRowSelect("PrezzoArticolo"), g_DecimaliPrezzo))
                Else
                    RigheAssistenza.Rows(RigaAggiunta).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(RSRowSelect("CodiceArticolo")), ConvertiInStringa(RSRowSelect("Listino")), False, ""), g_DecimaliPrezzo)
                End If


                If IvaInclusa.Checked = True Then
                    RigheAssistenza.Rows(RigaAggiunta).Cells(4).Value = AggiungiIva(ConvertiInNumeroPerDB(RigheAssistenza.Rows(RigaAggiunta).Cells(4).FormattedValue), TrovaValoreCodiceIva(RigheAssistenza.Rows(RigaAggiunta).Cells(8).FormattedValue))
                End If
                RigheAssistenza.Rows(RigaAggiunta).Cells(6).Value = ""
                RigheAssistenza.Rows(RigaAggiunta).Cells(7).Value = ""
                ' The total is computed after the price and VAT are final, and a zero total is
                ' shown blank.
                RigheAssistenza.Rows(RigaAggiunta).Cells(9).Value = FormatNumber(TotaleRiga(RigaAggiunta), g_DecimaliValuta)

                If ConvertiInNumero(RigheAssistenza.Rows(RigaAggiunta).Cells(9).Value) = 0 Then
                    RigheAssistenza.Rows(RigaAggiunta).Cells(9).Value = ""
                End If

                RigheAssistenza.Rows(RigaAggiunta).Cells(NumColArticolo).Value = 1
                RigheAssistenza.Rows(RigaAggiunta).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)

                ' When the kit is hidden, the row for the next component is inserted after
                ' writing this one.
                If NascondiCodiceETesto = True Then
                    RigheAssistenza.Rows.Insert(RigaAggiunta + 1, 1)
                End If

                ' This counter is both the next row offset and, when hidden, the number of
                ' components written.
                NonNascondiDettagli = NonNascondiDettagli + 1
            Loop
        End If

        RSRowSelect.Close()

        ' In the hidden case this removes the spare row inserted after the last component: row 8
        ' in the 3-component example. With no components, nothing is removed and the kit row
        ' stays.
        If NascondiCodiceETesto = True And NonNascondiDettagli > 0 Then
            RigheAssistenza.Rows.RemoveAt(NumeroRigaArticoloKIT + NonNascondiDettagli)
        End If
        On Error GoTo 0
        Exit Sub

GestioneErrore:
        ' The reader may not exist yet or may already be closed when the error occurs, so it is
        ' checked before closing.
        If RSRowSelect IsNot Nothing AndAlso Not RSRowSelect.IsClosed Then
            RSRowSelect.Close()
        End If
        MsgBox("Errore durante l'inserimento degli articoli collegati al KIT: " & Err.Description, MsgBoxStyle.Critical)
    End Sub

End Class
