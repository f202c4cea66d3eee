<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaPagamenti
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaPagamenti"
        Me.TitoloTabella = "Tabella Pagamenti"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaPagamenti"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Campo("Descrizione", Me.Descrizione, "Descrizione")
        Me.NumeroRate = New System.Windows.Forms.TextBox()
        Campo("NumeroRate", Me.NumeroRate, "Numero rate")
        Me.MesiPrimaRata = New System.Windows.Forms.TextBox()
        Campo("MesiPrimaRata", Me.MesiPrimaRata, "Mesi prima rata")
        Me.MesiPrimaRataPiuGiorni = New System.Windows.Forms.TextBox()
        Campo("MesiPrimaRataPiuGiorni", Me.MesiPrimaRataPiuGiorni, "+ giorni prima rata")
        Me.MesiTraRate = New System.Windows.Forms.TextBox()
        Campo("MesiTraRate", Me.MesiTraRate, "Mesi tra le rate")
        Me.MesiTraRatePiuGiorni = New System.Windows.Forms.TextBox()
        Campo("MesiTraRatePiuGiorni", Me.MesiTraRatePiuGiorni, "+ giorni tra le rate")
        Me.RipartizioneIva = New System.Windows.Forms.ComboBox()
        Me.RipartizioneIva.Items.AddRange(New Object() {"Iva su tutte le rate", "Iva tutta sulla 1° rata"})
        Campo("RipartizioneIva", Me.RipartizioneIva, "Ripartizione Iva")
        Me.DecorrenzaPrimaRata = New System.Windows.Forms.ComboBox()
        Me.DecorrenzaPrimaRata.Items.AddRange(New Object() {"Data fattura", "Fine mese data fattura", "Fine mese data fattura + giorni"})
        Campo("DecorrenzaPrimaRata", Me.DecorrenzaPrimaRata, "Decorrenza")
        Me.DecorrenzaPrimaRataPiuGiorni = New System.Windows.Forms.TextBox()
        Campo("DecorrenzaPrimaRataPiuGiorni", Me.DecorrenzaPrimaRataPiuGiorni, "Decorrenza + giorni")
        Me.Conto = New System.Windows.Forms.ComboBox()
        Me.Conto.Items.AddRange(New Object() {"Banca", "Cassa"})
        Campo("Conto", Me.Conto, "Conto")
        Me.CodicePerFatturaPA = New System.Windows.Forms.ComboBox()
        Me.CodicePerFatturaPA.Items.AddRange(New Object() {"MP01 - Contanti", "MP02 - Assegno", "MP05 - Bonifico", "MP08 - Carta di pagamento", "MP12 - RIBA"})
        Campo("CodicePerFatturaPA", Me.CodicePerFatturaPA, "Codice fattura elettronica")
        Me.DescrizioneSpeseIncasso = New System.Windows.Forms.TextBox()
        Campo("DescrizioneSpeseIncasso", Me.DescrizioneSpeseIncasso, "Descrizione spese incasso")
        Me.ImportoSpeseIncasso = New System.Windows.Forms.TextBox()
        Campo("ImportoSpeseIncasso", Me.ImportoSpeseIncasso, "Importo spese incasso")
        Me.CodiceIvaSpeseIncasso = New System.Windows.Forms.TextBox()
        Campo("CodiceIvaSpeseIncasso", Me.CodiceIvaSpeseIncasso, "Codice Iva spese incasso")
        Me.RateDiAgosto = New System.Windows.Forms.ComboBox()
        Me.RateDiAgosto.Items.AddRange(New Object() {"", "Posticipa"})
        Campo("RateDiAgosto", Me.RateDiAgosto, "Rate di agosto")
        Me.GiorniPosticipaAgosto = New System.Windows.Forms.TextBox()
        Campo("GiorniPosticipaAgosto", Me.GiorniPosticipaAgosto, "Giorni posticipo agosto")
        Me.RateDiDicembre = New System.Windows.Forms.ComboBox()
        Me.RateDiDicembre.Items.AddRange(New Object() {"", "Posticipa"})
        Campo("RateDiDicembre", Me.RateDiDicembre, "Rate di dicembre")
        Me.GiorniPosticipaDicembre = New System.Windows.Forms.TextBox()
        Campo("GiorniPosticipaDicembre", Me.GiorniPosticipaDicembre, "Giorni posticipo dicembre")
        Me.ImpostaDocumentoComePagato = New System.Windows.Forms.CheckBox()
        Campo("ImpostaDocumentoComePagato", Me.ImpostaDocumentoComePagato, "Documento pagato")
        Me.TipoRiba = New System.Windows.Forms.CheckBox()
        Campo("TipoRiba", Me.TipoRiba, "Ri.Ba.")
        Me.TipoBonificoBancario = New System.Windows.Forms.CheckBox()
        Campo("TipoBonificoBancario", Me.TipoBonificoBancario, "Bonifico bancario")
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Campo("Attivo", Me.Attivo, "Attivo")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents NumeroRate As System.Windows.Forms.TextBox
    Friend WithEvents MesiPrimaRata As System.Windows.Forms.TextBox
    Friend WithEvents MesiPrimaRataPiuGiorni As System.Windows.Forms.TextBox
    Friend WithEvents MesiTraRate As System.Windows.Forms.TextBox
    Friend WithEvents MesiTraRatePiuGiorni As System.Windows.Forms.TextBox
    Friend WithEvents RipartizioneIva As System.Windows.Forms.ComboBox
    Friend WithEvents DecorrenzaPrimaRata As System.Windows.Forms.ComboBox
    Friend WithEvents DecorrenzaPrimaRataPiuGiorni As System.Windows.Forms.TextBox
    Friend WithEvents Conto As System.Windows.Forms.ComboBox
    Friend WithEvents CodicePerFatturaPA As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneSpeseIncasso As System.Windows.Forms.TextBox
    Friend WithEvents ImportoSpeseIncasso As System.Windows.Forms.TextBox
    Friend WithEvents CodiceIvaSpeseIncasso As System.Windows.Forms.TextBox
    Friend WithEvents RateDiAgosto As System.Windows.Forms.ComboBox
    Friend WithEvents GiorniPosticipaAgosto As System.Windows.Forms.TextBox
    Friend WithEvents RateDiDicembre As System.Windows.Forms.ComboBox
    Friend WithEvents GiorniPosticipaDicembre As System.Windows.Forms.TextBox
    Friend WithEvents ImpostaDocumentoComePagato As System.Windows.Forms.CheckBox
    Friend WithEvents TipoRiba As System.Windows.Forms.CheckBox
    Friend WithEvents TipoBonificoBancario As System.Windows.Forms.CheckBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
End Class
