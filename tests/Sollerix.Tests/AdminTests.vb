' Tests of the administration jobs of Opzioni: reference tables (S13), import from a spreadsheet
' (S14) and price realignment (S15). Each makes a new archive with the program's own schema code,
' then drives the form as the menu opens it.
Public Class AdminTests

    Private Shared Function Leggi(Sql As String, ParamArray Valori() As Object) As Object
        Dim Comando As New OleDb.OleDbCommand(Sql, ConnessioneDB)
        For Each Valore In Valori
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Return Comando.ExecuteScalar()
    End Function

    ''' <summary>
    ''' S13: Opzioni, Tabelle, Aliquote Iva. A new rate is added as the default one, its value is
    ''' changed, then it is deleted; the other rates stop being the default. Then Magazzini gets a
    ''' second warehouse, which the delete picture of its row deletes; a new document type is offered
    ''' in the main window's "new document" menu, where it opens in the editor and a document of it
    ''' is saved.
    ''' </summary>
    <Fact>
    Public Sub TabellaIvaAggiungeModificaCancella()
        Archivio.Nuovo()
        Dim Tabella = Sollerix.My.MyProject.Forms.F_TabellaIva
        Tabella.Show()
        Dim Righe As Integer = Tabella.Griglia.RowCount
        Assert.True(Righe > 0)

        Tabella.Codice.Text = "T5"
        Tabella.Valore.Text = "5"
        Tabella.DicituraInStampa.Text = "Iva 5%"
        Tabella.Predefinita.Checked = True
        Tabella.SalvaRiga()
        Assert.Equal(Righe + 1, Tabella.Griglia.RowCount)
        Assert.Equal(5.0, CDbl(Leggi("Select Valore From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaIva Where Predefinita = 1")))
        Assert.Equal(1L, CLng(Leggi("Select Attiva From TabellaIva Where Codice = ?", "T5")))

        ' A click on the row loads it into the fields; the value typed the Italian way is saved.
        Tabella.SelezionaCodice("T5")
        Assert.Equal("Iva 5%", Tabella.DicituraInStampa.Text)
        Tabella.Valore.Text = "5,5"
        Tabella.SalvaRiga()
        Assert.Equal(5.5, CDbl(Leggi("Select Valore From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaIva Where Codice = ?", "T5")))

        ' Cancella, once confirmed, deletes the selected row.
        Tabella.SelezionaCodice("T5")
        Tabella.EliminaRiga(CLng(Tabella.IndiceSelezione.Text), "T5")
        Assert.Equal(0L, CLng(Leggi("Select Count(*) From TabellaIva Where Codice = ?", "T5")))
        Assert.Equal(Righe, Tabella.Griglia.RowCount)
        Tabella.Close()

        ' Magazzini opens on the default warehouse; a new one, saved with the code it proposes, is listed.
        Dim Magazzini = Sollerix.My.MyProject.Forms.F_TabellaMagazzini
        Using Messaggi As New RispostaAutomatica()
            Magazzini.Show()
            Assert.Equal(1, Magazzini.Griglia.RowCount)
            Magazzini.Descrizione.Text = "Deposito"
            Magazzini.Inserisci.PerformClick()
            Assert.Equal({"Associazione Magazzini eseguita correttamente!"}, Messaggi.Testi)
        End Using
        Assert.Equal(2, Magazzini.Griglia.RowCount)
        Assert.All(Magazzini.Griglia.Rows.Cast(Of DataGridViewRow)(), Sub(R) Assert.Equal(Of Object)(True, R.Cells("Attivo").FormattedValue))
        Assert.Equal("Deposito", CStr(Leggi("Select Descrizione From TabellaMagazzini Where Codice = ?", "02")))

        ' A click on the row's delete picture (Mono holds the button while the press makes the cell
        ' current), once confirmed, deletes the warehouse.
        Using Messaggi As New RispostaAutomatica()
            Premi(Magazzini.Griglia, 1, 12)
        End Using
        Assert.Equal(0L, CLng(Leggi("Select Count(*) From TabellaMagazzini Where Codice = ?", "02")))

        ' "Delete all" also drops the links that a new warehouse gets to the items (ARTGEN).
        Using Messaggi As New RispostaAutomatica()
            Magazzini.Descrizione.Text = "Deposito"
            Magazzini.Inserisci.PerformClick()
            Magazzini.CancellaTutto.PerformClick()
        End Using
        Assert.Equal(1, Magazzini.Griglia.RowCount)
        Assert.Equal(0L, CLng(Leggi("Select Count(*) From TabellaMagazziniAssociataArticoli Where CodiceMagazzino = ?", "02")))
        Magazzini.Close()

        ' A new customer document type saved in Tabelle, Documenti is in the main window's "new
        ' document" menu once the table closes; chosen there, it opens in the editor, and a
        ' document of it is saved.
        Dim Principale = Sollerix.My.MyProject.Forms.F_PrimoAvvio
        Principale.Show()
        Principale.TimerNews.Stop()
        Principale.TimerFormBenvenuto.Stop()
        Principale.DocumentiToolStripMenuItem.PerformClick()
        Dim Tipi = Sollerix.My.MyProject.Forms.F_TabellaDocumenti
        Tipi.Codice.Text = "XA"
        Tipi.Documento.Text = "Fattura export"
        CType(Tipi.Controls.Find("DocumentoACliente", True)(0), CheckBox).Checked = True
        Tipi.Inserisci.PerformClick()
        Tipi.Close()
        Assert.Contains("XA", Principale.NuovoDocumento.DropDownItems.Cast(Of ToolStripItem)().Select(Function(Voce) Voce.Name))
        ' Items to sell on it: 2 x ART22 (100 at 22%).
        DocumentsTests.ArticoliInMagazzino()
        Principale.NuovoDocumento.DropDownItems("XA").PerformClick()
        Dim Editor = Sollerix.My.MyProject.Forms.F_Documenti
        Assert.Equal("XA", Editor.CodiceDocumento.Text)
        DocumentsTests.ScriviRiga(Editor, "ART22", 2)
        DocumentsTests.SalvaConCliente(Editor)
        Assert.Equal(244.0, CDbl(Leggi("Select TotaleDocumento From TabellaDocumenti Where CodiceDocumento = ?", "XA")), 2)
        Editor.Close()
        g_PuoiChiudereFormPrimoAvvio = True
        Principale.Close()
        g_PuoiChiudereFormPrimoAvvio = False
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' S14: Opzioni, Utility, Importazione, Articoli. A csv file saved by Excel (";" between
    ''' fields, decimal commas, accented names) is read, its columns are paired by name and two items
    ''' are written, with the unit, the VAT-inclusive price and the warehouse link; an xlsx sheet then
    ''' updates them.
    ''' </summary>
    <Fact>
    Public Sub ImportazioneArticoliDaFoglio()
        Dim Cartella As String = Archivio.Nuovo()
        Dim Foglio As String = Path.Combine(Cartella, "articoli.csv")
        File.WriteAllText(Foglio, "Codice;Descrizione;Unità di misura;Prezzo vendita 1;Codice Iva" & vbCrLf &
                                  "A100;Vite inox;PZ;1,50;22" & vbCrLf &
                                  "A101;""Dado; M6"";PZ;0,80;" & vbCrLf)

        g_TipoImportazioneExcel = "Articoli"
        Dim Importazione = Sollerix.My.MyProject.Forms.F_ImportazioneExcel
        Importazione.Show()
        Importazione.FileDaImportare.Text = Foglio
        Assert.True(Importazione.CaricaFile())
        Assert.Equal(2, Importazione.Griglia.RowCount)
        Dim Esito As String = Importazione.EseguiImportazione()
        Assert.Contains("2 inseriti", Esito)

        Assert.Equal("Dado; M6", CStr(Leggi("Select Descrizione From TabellaArticoli Where Codice = ?", "A101")))
        Assert.Equal(1.5, CDbl(Leggi("Select PrezzoVendita1 From TabellaArticoli Where Codice = ?", "A100")))
        Assert.Equal(1.83, CDbl(Leggi("Select PrezzoVendita1IvaInclusa From TabellaArticoli Where Codice = ?", "A100")), 2)
        Assert.Equal("22", CStr(Leggi("Select CodiceIva From TabellaArticoli Where Codice = ?", "A100")))
        Assert.Equal("PZ", CStr(Leggi("Select UM From TabellaArticoli Where Codice = ?", "A100")))
        Assert.True(CLng(Leggi("Select Count(*) From TabellaMagazziniAssociataArticoli Where CodiceArticoloAssociato = ?", "A101")) > 0)

        ' A second import, from an xlsx sheet (the least Excel writes), updates the codes already there.
        Foglio = Path.Combine(Cartella, "articoli.xlsx")
        Dim Spazio As String = " xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships"""
        Dim Cella As Func(Of String, String) = Function(Valore) If(IsNumeric(Valore), "<c><v>" & Valore & "</v></c>", "<c t=""inlineStr""><is><t>" & Valore & "</t></is></c>")
        Using Zip As New Ionic.Zip.ZipFile()
            Zip.AddEntry("xl/workbook.xml", "<workbook" & Spazio & "><sheets><sheet name=""Foglio1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
            Zip.AddEntry("xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
            Zip.AddEntry("xl/worksheets/sheet1.xml", "<worksheet" & Spazio & "><sheetData>" & String.Concat(From Riga In {"Codice|Descrizione|Prezzo vendita 1", "A100|Vite inox|2.5", "A101|Dado M6|0.8"} Select "<row>" & String.Concat(Riga.Split("|"c).Select(Cella)) & "</row>") & "</sheetData></worksheet>")
            Zip.Save(Foglio)
        End Using
        Importazione.FileDaImportare.Text = Foglio
        Using Risposte As New RispostaAutomatica()
            Assert.True(Importazione.CaricaFile(), String.Join(" ", Risposte.Testi))
        End Using
        Assert.Contains("2 aggiornati", Importazione.EseguiImportazione())
        Assert.Equal(1L, CLng(Leggi("Select Count(*) From TabellaArticoli Where Codice = ?", "A100")))
        Assert.Equal(2.5, CDbl(Leggi("Select PrezzoVendita1 From TabellaArticoli Where Codice = ?", "A100")))
        Importazione.Close()
        ConnessioneDB.Close()
    End Sub

    ''' <summary>
    ''' S15: Opzioni, Utility, Riallineamento prezzi. List 1 keeps the net price and recomputes
    ''' the VAT-inclusive one; list 2 is set to keep the VAT-inclusive price and recomputes the net
    ''' one. The main window's notice is cleared.
    ''' </summary>
    <Fact>
    Public Sub RiallineamentoPrezziArticoli()
        Archivio.Nuovo()
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaArticoli (Codice, Descrizione, CodiceIva, ValoreIva, PrezzoVendita1, PrezzoVendita1IvaInclusa, PrezzoVendita2, PrezzoVendita2IvaInclusa, Tipologia, ArticoloAttivo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 1)", ConnessioneDB)
        For Each Valore In New Object() {"R1", "Articolo da riallineare", "22", 22.0, 10.0, 0.0, 0.0, 24.4, "Articolo"}
            Inserisci.Parameters.AddWithValue("?", Valore)
        Next
        Inserisci.ExecuteNonQuery()
        ScriviVarString("EseguireRiallineamentoPrezziArticoli", "SI")

        Dim Riallineamento = Sollerix.My.MyProject.Forms.F_RiallineamentoPrezziArticoli
        Riallineamento.Show()
        Riallineamento.IvatoVendita2.Checked = True
        Riallineamento.RiallineaListini()

        Assert.Equal(12.2, CDbl(Leggi("Select PrezzoVendita1IvaInclusa From TabellaArticoli Where Codice = ?", "R1")), 2)
        Assert.Equal(20.0, CDbl(Leggi("Select PrezzoVendita2 From TabellaArticoli Where Codice = ?", "R1")), 2)
        Assert.Equal("NO", LeggiVarString("EseguireRiallineamentoPrezziArticoli"))
        Riallineamento.Close()
        ConnessioneDB.Close()
    End Sub

End Class
