Partial Module FunzioniGenerali

    ''' <summary>
    ''' Builds the two default label layouts, "01" and "02", and saves each one. Both blocks reuse
    ''' the same VTabellaVariabiliNEW array and fill it with the same 65 rows. A given row index
    ''' holds the same setting name in both blocks, so a new setting must get the same index in
    ''' each.
    ''' </summary>
    Public Sub CreaConfigurazioniEtichetteDefault()

        ' This code is written into column 1 of every row, which ties each saved setting to its
        ' layout.
        Dim ProgressivoConfigurazione As String

        'CONFIGURAZIONE 01 pacchi
        PulisciVettoreTabellaVariabiliNEW()

        ' Kept as a two-character string, so the leading zero of "01" is preserved.
        ProgressivoConfigurazione = "01"

        ' Row layout: column 1 is the layout code and column 2 is the setting name. Text and
        ' numeric values go in column 3, and 0/1 flags go in column 4. Each row fills only one of
        ' columns 3 and 4.
        VTabellaVariabiliNEW(1, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(1, 2) = "F_StampaEtichetteNEW_NomeEtichetta"
        VTabellaVariabiliNEW(1, 3) = "Pacchi100x60"

        VTabellaVariabiliNEW(2, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(2, 2) = "F_StampaEtichetteNEW_Stampante"
        VTabellaVariabiliNEW(2, 3) = ""

        VTabellaVariabiliNEW(3, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(3, 2) = "F_StampaEtichetteNEW_Riga1"
        VTabellaVariabiliNEW(3, 3) = "Azienda di prova ..."

        VTabellaVariabiliNEW(4, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(4, 2) = "F_StampaEtichetteNEW_Riga2"
        VTabellaVariabiliNEW(4, 3) = "Via Milano, 123/A"

        VTabellaVariabiliNEW(5, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(5, 2) = "F_StampaEtichetteNEW_Riga3"
        VTabellaVariabiliNEW(5, 3) = "00100 Roma (RM)"

        VTabellaVariabiliNEW(6, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(6, 2) = "F_StampaEtichetteNEW_Riga4"
        VTabellaVariabiliNEW(6, 3) = "Tel. 06.12345678"

        VTabellaVariabiliNEW(7, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(7, 2) = "F_StampaEtichetteNEW_Riga5"
        VTabellaVariabiliNEW(7, 3) = ""

        VTabellaVariabiliNEW(8, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(8, 2) = "F_StampaEtichetteNEW_DimensioneRiga1"
        VTabellaVariabiliNEW(8, 3) = 28

        VTabellaVariabiliNEW(9, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(9, 2) = "F_StampaEtichetteNEW_DimensioneRiga2"
        VTabellaVariabiliNEW(9, 3) = 28

        VTabellaVariabiliNEW(10, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(10, 2) = "F_StampaEtichetteNEW_DimensioneRiga3"
        VTabellaVariabiliNEW(10, 3) = 28

        VTabellaVariabiliNEW(11, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(11, 2) = "F_StampaEtichetteNEW_DimensioneRiga4"
        VTabellaVariabiliNEW(11, 3) = 28

        VTabellaVariabiliNEW(12, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(12, 2) = "F_StampaEtichetteNEW_DimensioneRiga5"
        VTabellaVariabiliNEW(12, 3) = 9

        VTabellaVariabiliNEW(13, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(13, 2) = "F_StampaEtichetteNEW_FontRiga1"
        ' All five lines use the same font in both layouts. To change one line's font, change row
        ' n+12 in the block for the layout that should differ.
        VTabellaVariabiliNEW(13, 3) = "Arial"

        VTabellaVariabiliNEW(14, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(14, 2) = "F_StampaEtichetteNEW_FontRiga2"
        VTabellaVariabiliNEW(14, 3) = "Arial"

        VTabellaVariabiliNEW(15, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(15, 2) = "F_StampaEtichetteNEW_FontRiga3"
        VTabellaVariabiliNEW(15, 3) = "Arial"

        VTabellaVariabiliNEW(16, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(16, 2) = "F_StampaEtichetteNEW_FontRiga4"
        VTabellaVariabiliNEW(16, 3) = "Arial"

        VTabellaVariabiliNEW(17, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(17, 2) = "F_StampaEtichetteNEW_FontRiga5"
        VTabellaVariabiliNEW(17, 3) = "Arial"

        VTabellaVariabiliNEW(18, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(18, 2) = "F_StampaEtichetteNEW_XRiga1"
        ' Every line has X 0 in this layout, so all lines start at the same left edge and only the
        ' Y rows 23 to 27 keep them apart.
        VTabellaVariabiliNEW(18, 3) = 0

        VTabellaVariabiliNEW(19, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(19, 2) = "F_StampaEtichetteNEW_XRiga2"
        VTabellaVariabiliNEW(19, 3) = 0

        VTabellaVariabiliNEW(20, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(20, 2) = "F_StampaEtichetteNEW_XRiga3"
        VTabellaVariabiliNEW(20, 3) = 0

        VTabellaVariabiliNEW(21, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(21, 2) = "F_StampaEtichetteNEW_XRiga4"
        VTabellaVariabiliNEW(21, 3) = 0

        VTabellaVariabiliNEW(22, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(22, 2) = "F_StampaEtichetteNEW_XRiga5"
        VTabellaVariabiliNEW(22, 3) = 0

        VTabellaVariabiliNEW(23, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(23, 2) = "F_StampaEtichetteNEW_YRiga1"
        VTabellaVariabiliNEW(23, 3) = 2

        VTabellaVariabiliNEW(24, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(24, 2) = "F_StampaEtichetteNEW_YRiga2"
        VTabellaVariabiliNEW(24, 3) = 14

        VTabellaVariabiliNEW(25, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(25, 2) = "F_StampaEtichetteNEW_YRiga3"
        VTabellaVariabiliNEW(25, 3) = 26

        VTabellaVariabiliNEW(26, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(26, 2) = "F_StampaEtichetteNEW_YRiga4"
        VTabellaVariabiliNEW(26, 3) = 38

        VTabellaVariabiliNEW(27, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(27, 2) = "F_StampaEtichetteNEW_YRiga5"
        VTabellaVariabiliNEW(27, 3) = 0


        VTabellaVariabiliNEW(28, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(28, 2) = "F_StampaEtichetteNEW_CodiceABarre"
        ' The barcode text and its size and position stay empty in this layout.
        ' VisualizzaCodiceABarre is 0 for it.
        VTabellaVariabiliNEW(28, 3) = ""

        VTabellaVariabiliNEW(29, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(29, 2) = "F_StampaEtichetteNEW_LarghezzaBarcode"
        VTabellaVariabiliNEW(29, 3) = ""

        VTabellaVariabiliNEW(30, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(30, 2) = "F_StampaEtichetteNEW_AltezzaBarcode"
        VTabellaVariabiliNEW(30, 3) = ""

        VTabellaVariabiliNEW(31, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(31, 2) = "F_StampaEtichetteNEW_XBarcode"
        VTabellaVariabiliNEW(31, 3) = ""

        VTabellaVariabiliNEW(32, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(32, 2) = "F_StampaEtichetteNEW_YBarcode"
        VTabellaVariabiliNEW(32, 3) = ""


        VTabellaVariabiliNEW(33, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(33, 2) = "F_StampaEtichetteNEW_GrassettoRiga1"
        VTabellaVariabiliNEW(33, 4) = 1

        VTabellaVariabiliNEW(34, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(34, 2) = "F_StampaEtichetteNEW_GrassettoRiga2"
        VTabellaVariabiliNEW(34, 4) = 0

        VTabellaVariabiliNEW(35, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(35, 2) = "F_StampaEtichetteNEW_GrassettoRiga3"
        VTabellaVariabiliNEW(35, 4) = 0

        VTabellaVariabiliNEW(36, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(36, 2) = "F_StampaEtichetteNEW_GrassettoRiga4"
        VTabellaVariabiliNEW(36, 4) = 0

        VTabellaVariabiliNEW(37, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(37, 2) = "F_StampaEtichetteNEW_GrassettoRiga5"
        VTabellaVariabiliNEW(37, 4) = 0

        VTabellaVariabiliNEW(38, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(38, 2) = "F_StampaEtichetteNEW_Verticale"
        ' Verticale and Orizzontale form a pair, and exactly one of them is 1. Here it is
        ' Orizzontale. Layout 02 sets the opposite.
        VTabellaVariabiliNEW(38, 4) = 0

        VTabellaVariabiliNEW(39, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(39, 2) = "F_StampaEtichetteNEW_Orizzontale"
        VTabellaVariabiliNEW(39, 4) = 1

        VTabellaVariabiliNEW(40, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(40, 2) = "F_StampaEtichetteNEW_Riga1Verticale"
        ' No single line is turned in this layout.
        VTabellaVariabiliNEW(40, 4) = 0

        VTabellaVariabiliNEW(41, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(41, 2) = "F_StampaEtichetteNEW_Riga2Verticale"
        VTabellaVariabiliNEW(41, 4) = 0

        VTabellaVariabiliNEW(42, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(42, 2) = "F_StampaEtichetteNEW_Riga3Verticale"
        VTabellaVariabiliNEW(42, 4) = 0

        VTabellaVariabiliNEW(43, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(43, 2) = "F_StampaEtichetteNEW_Riga4Verticale"
        VTabellaVariabiliNEW(43, 4) = 0

        VTabellaVariabiliNEW(44, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(44, 2) = "F_StampaEtichetteNEW_Riga5Verticale"
        VTabellaVariabiliNEW(44, 4) = 0

        VTabellaVariabiliNEW(45, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(45, 2) = "F_StampaEtichetteNEW_VisualizzaRiga1"
        VTabellaVariabiliNEW(45, 4) = 1

        VTabellaVariabiliNEW(46, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(46, 2) = "F_StampaEtichetteNEW_VisualizzaRiga2"
        VTabellaVariabiliNEW(46, 4) = 1

        VTabellaVariabiliNEW(47, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(47, 2) = "F_StampaEtichetteNEW_VisualizzaRiga3"
        VTabellaVariabiliNEW(47, 4) = 1

        VTabellaVariabiliNEW(48, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(48, 2) = "F_StampaEtichetteNEW_VisualizzaRiga4"
        VTabellaVariabiliNEW(48, 4) = 1

        VTabellaVariabiliNEW(49, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(49, 2) = "F_StampaEtichetteNEW_VisualizzaRiga5"
        VTabellaVariabiliNEW(49, 4) = 0

        VTabellaVariabiliNEW(50, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(50, 2) = "F_StampaEtichetteNEW_VisualizzaCodiceABarre"
        ' The barcode stays hidden here. This matches rows 28 to 32, which hold only empty strings
        ' in this layout.
        VTabellaVariabiliNEW(50, 4) = 0

        VTabellaVariabiliNEW(51, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(51, 2) = "F_StampaEtichetteNEW_TipoBarcode"
        ' TipoBarcode and TipoQRCode form a pair with exactly one set to 1. Both layouts choose
        ' TipoBarcode.
        VTabellaVariabiliNEW(51, 4) = 1

        VTabellaVariabiliNEW(52, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(52, 2) = "F_StampaEtichetteNEW_TipoQRCode"
        VTabellaVariabiliNEW(52, 4) = 0

        VTabellaVariabiliNEW(53, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(53, 2) = "F_StampaEtichetteNEW_SoloBarcode"
        ' SoloBarcode is 0 in both layouts. In layout "02" the text lines are shown next to the
        ' barcode.
        VTabellaVariabiliNEW(53, 4) = 0

        VTabellaVariabiliNEW(54, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(54, 2) = "F_StampaEtichetteNEW_CodiceFormatoCarta"
        ' Rows 54 and 55 go back to column 3. Both are left empty in each layout.
        VTabellaVariabiliNEW(54, 3) = ""

        VTabellaVariabiliNEW(55, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(55, 2) = "F_StampaEtichetteNEW_FormatoCarta"
        VTabellaVariabiliNEW(55, 3) = ""

        VTabellaVariabiliNEW(56, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(56, 2) = "F_StampaEtichetteNEW_CorsivoRiga1"
        ' None of the five lines is italic in either layout.
        VTabellaVariabiliNEW(56, 4) = 0

        VTabellaVariabiliNEW(57, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(57, 2) = "F_StampaEtichetteNEW_CorsivoRiga2"
        ' Rows 56 to 60 use the flag column 4, like the bold rows, and are 0 for every line in
        ' both blocks.
        VTabellaVariabiliNEW(57, 4) = 0

        VTabellaVariabiliNEW(58, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(58, 2) = "F_StampaEtichetteNEW_CorsivoRiga3"
        VTabellaVariabiliNEW(58, 4) = 0

        VTabellaVariabiliNEW(59, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(59, 2) = "F_StampaEtichetteNEW_CorsivoRiga4"
        VTabellaVariabiliNEW(59, 4) = 0

        VTabellaVariabiliNEW(60, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(60, 2) = "F_StampaEtichetteNEW_CorsivoRiga5"
        VTabellaVariabiliNEW(60, 4) = 0

        VTabellaVariabiliNEW(61, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(61, 2) = "F_StampaEtichetteNEW_ColoreRiga1"
        ' ToArgb stores the colour as an Integer. Black gives &HFF000000, which is -16777216 as a
        ' signed value, so these rows hold a number, not a colour name.
        VTabellaVariabiliNEW(61, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(62, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(62, 2) = "F_StampaEtichetteNEW_ColoreRiga2"
        ' Each of the five colour rows in both layouts gets the same Integer from
        ' Color.Black.ToArgb. A different colour for one line means replacing its row 60+n with
        ' another ToArgb value.
        VTabellaVariabiliNEW(62, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(63, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(63, 2) = "F_StampaEtichetteNEW_ColoreRiga3"
        VTabellaVariabiliNEW(63, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(64, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(64, 2) = "F_StampaEtichetteNEW_ColoreRiga4"
        VTabellaVariabiliNEW(64, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(65, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(65, 2) = "F_StampaEtichetteNEW_ColoreRiga5"
        VTabellaVariabiliNEW(65, 3) = Color.Black.ToArgb

        ' Processes pending window messages before the save, so the interface keeps responding
        ' while this runs.
        Application.DoEvents()

        ' Saves the 65 rows of layout "01". This must run before the clear call just below,
        ' because layout "02" overwrites the same array.
        ScriviInTabellaVariabiliNEW()

        'CONFIGURAZIONE 02
        PulisciVettoreTabellaVariabiliNEW()
        ' The array was cleared just above and is filled again from row 1. Every row that layout
        ' "02" needs must therefore be set again in this block, even when its value matches layout
        ' "01".
        ProgressivoConfigurazione = "02"

        VTabellaVariabiliNEW(1, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(1, 2) = "F_StampaEtichetteNEW_NomeEtichetta"
        ' This block writes the same 65 row names at the same indexes as layout "01". Only the
        ' values differ, starting with this label name.
        VTabellaVariabiliNEW(1, 3) = "Etichette60x30"

        VTabellaVariabiliNEW(2, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(2, 2) = "F_StampaEtichetteNEW_Stampante"
        VTabellaVariabiliNEW(2, 3) = ""

        VTabellaVariabiliNEW(3, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(3, 2) = "F_StampaEtichetteNEW_Riga1"
        ' The three sample lines are a code, a description and a price. The code is kept as a
        ' string so "0000125" keeps its leading zeros. The price is stored as text with a comma
        ' decimal and the euro sign, and nothing here parses it as a number.
        VTabellaVariabiliNEW(3, 3) = "0000125"

        VTabellaVariabiliNEW(4, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(4, 2) = "F_StampaEtichetteNEW_Riga2"
        VTabellaVariabiliNEW(4, 3) = "Processore Intel I9 8500"

        VTabellaVariabiliNEW(5, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(5, 2) = "F_StampaEtichetteNEW_Riga3"
        VTabellaVariabiliNEW(5, 3) = "200,00 €"

        VTabellaVariabiliNEW(6, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(6, 2) = "F_StampaEtichetteNEW_Riga4"
        VTabellaVariabiliNEW(6, 3) = ""

        VTabellaVariabiliNEW(7, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(7, 2) = "F_StampaEtichetteNEW_Riga5"
        VTabellaVariabiliNEW(7, 3) = ""

        VTabellaVariabiliNEW(8, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(8, 2) = "F_StampaEtichetteNEW_DimensioneRiga1"
        ' Sizes are 9 for the code, 12 for the description and price, and 9 for the two hidden
        ' lines.
        VTabellaVariabiliNEW(8, 3) = 9

        VTabellaVariabiliNEW(9, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(9, 2) = "F_StampaEtichetteNEW_DimensioneRiga2"
        VTabellaVariabiliNEW(9, 3) = 12

        VTabellaVariabiliNEW(10, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(10, 2) = "F_StampaEtichetteNEW_DimensioneRiga3"
        VTabellaVariabiliNEW(10, 3) = 12

        VTabellaVariabiliNEW(11, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(11, 2) = "F_StampaEtichetteNEW_DimensioneRiga4"
        VTabellaVariabiliNEW(11, 3) = 9

        VTabellaVariabiliNEW(12, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(12, 2) = "F_StampaEtichetteNEW_DimensioneRiga5"
        VTabellaVariabiliNEW(12, 3) = 9

        VTabellaVariabiliNEW(13, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(13, 2) = "F_StampaEtichetteNEW_FontRiga1"
        VTabellaVariabiliNEW(13, 3) = "Arial"

        VTabellaVariabiliNEW(14, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(14, 2) = "F_StampaEtichetteNEW_FontRiga2"
        VTabellaVariabiliNEW(14, 3) = "Arial"

        VTabellaVariabiliNEW(15, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(15, 2) = "F_StampaEtichetteNEW_FontRiga3"
        VTabellaVariabiliNEW(15, 3) = "Arial"

        VTabellaVariabiliNEW(16, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(16, 2) = "F_StampaEtichetteNEW_FontRiga4"
        VTabellaVariabiliNEW(16, 3) = "Arial"

        VTabellaVariabiliNEW(17, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(17, 2) = "F_StampaEtichetteNEW_FontRiga5"
        VTabellaVariabiliNEW(17, 3) = "Arial"

        VTabellaVariabiliNEW(18, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(18, 2) = "F_StampaEtichetteNEW_XRiga1"
        VTabellaVariabiliNEW(18, 3) = 0

        VTabellaVariabiliNEW(19, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(19, 2) = "F_StampaEtichetteNEW_XRiga2"
        VTabellaVariabiliNEW(19, 3) = 0

        VTabellaVariabiliNEW(20, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(20, 2) = "F_StampaEtichetteNEW_XRiga3"
        VTabellaVariabiliNEW(20, 3) = 58

        VTabellaVariabiliNEW(21, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(21, 2) = "F_StampaEtichetteNEW_XRiga4"
        VTabellaVariabiliNEW(21, 3) = 0

        VTabellaVariabiliNEW(22, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(22, 2) = "F_StampaEtichetteNEW_XRiga5"
        VTabellaVariabiliNEW(22, 3) = 0

        VTabellaVariabiliNEW(23, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(23, 2) = "F_StampaEtichetteNEW_YRiga1"
        ' The code sits at 15 and the description at 20, below the barcode, which starts at Y 0
        ' and is 15 high.
        VTabellaVariabiliNEW(23, 3) = 15

        VTabellaVariabiliNEW(24, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(24, 2) = "F_StampaEtichetteNEW_YRiga2"
        VTabellaVariabiliNEW(24, 3) = 20

        VTabellaVariabiliNEW(25, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(25, 2) = "F_StampaEtichetteNEW_YRiga3"
        VTabellaVariabiliNEW(25, 3) = 4

        VTabellaVariabiliNEW(26, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(26, 2) = "F_StampaEtichetteNEW_YRiga4"
        VTabellaVariabiliNEW(26, 3) = 0

        VTabellaVariabiliNEW(27, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(27, 2) = "F_StampaEtichetteNEW_YRiga5"
        VTabellaVariabiliNEW(27, 3) = 0


        VTabellaVariabiliNEW(28, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(28, 2) = "F_StampaEtichetteNEW_CodiceABarre"
        ' A 14-digit sample code is stored as a string, so its leading zero is kept.
        VTabellaVariabiliNEW(28, 3) = "01234567890123"

        VTabellaVariabiliNEW(29, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(29, 2) = "F_StampaEtichetteNEW_LarghezzaBarcode"
        ' Unlike layout "01", the four barcode size and position rows here hold numbers.
        VTabellaVariabiliNEW(29, 3) = 0

        VTabellaVariabiliNEW(30, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(30, 2) = "F_StampaEtichetteNEW_AltezzaBarcode"
        VTabellaVariabiliNEW(30, 3) = 15

        VTabellaVariabiliNEW(31, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(31, 2) = "F_StampaEtichetteNEW_XBarcode"
        ' The barcode is shifted to X 12, while the code and description lines below it stay at X
        ' 0.
        VTabellaVariabiliNEW(31, 3) = 12

        VTabellaVariabiliNEW(32, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(32, 2) = "F_StampaEtichetteNEW_YBarcode"
        VTabellaVariabiliNEW(32, 3) = 0


        VTabellaVariabiliNEW(33, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(33, 2) = "F_StampaEtichetteNEW_GrassettoRiga1"
        VTabellaVariabiliNEW(33, 4) = 0

        VTabellaVariabiliNEW(34, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(34, 2) = "F_StampaEtichetteNEW_GrassettoRiga2"
        VTabellaVariabiliNEW(34, 4) = 1

        VTabellaVariabiliNEW(35, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(35, 2) = "F_StampaEtichetteNEW_GrassettoRiga3"
        VTabellaVariabiliNEW(35, 4) = 0

        VTabellaVariabiliNEW(36, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(36, 2) = "F_StampaEtichetteNEW_GrassettoRiga4"
        VTabellaVariabiliNEW(36, 4) = 0

        VTabellaVariabiliNEW(37, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(37, 2) = "F_StampaEtichetteNEW_GrassettoRiga5"
        VTabellaVariabiliNEW(37, 4) = 0

        VTabellaVariabiliNEW(38, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(38, 2) = "F_StampaEtichetteNEW_Verticale"
        ' Verticale is 1 and Orizzontale is 0, the reverse of layout "01". One of the pair must
        ' stay 1.
        VTabellaVariabiliNEW(38, 4) = 1

        VTabellaVariabiliNEW(39, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(39, 2) = "F_StampaEtichetteNEW_Orizzontale"
        VTabellaVariabiliNEW(39, 4) = 0

        VTabellaVariabiliNEW(40, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(40, 2) = "F_StampaEtichetteNEW_Riga1Verticale"
        VTabellaVariabiliNEW(40, 4) = 0

        VTabellaVariabiliNEW(41, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(41, 2) = "F_StampaEtichetteNEW_Riga2Verticale"
        VTabellaVariabiliNEW(41, 4) = 0

        VTabellaVariabiliNEW(42, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(42, 2) = "F_StampaEtichetteNEW_Riga3Verticale"
        VTabellaVariabiliNEW(42, 4) = 1

        VTabellaVariabiliNEW(43, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(43, 2) = "F_StampaEtichetteNEW_Riga4Verticale"
        VTabellaVariabiliNEW(43, 4) = 0

        VTabellaVariabiliNEW(44, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(44, 2) = "F_StampaEtichetteNEW_Riga5Verticale"
        VTabellaVariabiliNEW(44, 4) = 0

        VTabellaVariabiliNEW(45, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(45, 2) = "F_StampaEtichetteNEW_VisualizzaRiga1"
        VTabellaVariabiliNEW(45, 4) = 1

        VTabellaVariabiliNEW(46, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(46, 2) = "F_StampaEtichetteNEW_VisualizzaRiga2"
        VTabellaVariabiliNEW(46, 4) = 1

        VTabellaVariabiliNEW(47, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(47, 2) = "F_StampaEtichetteNEW_VisualizzaRiga3"
        VTabellaVariabiliNEW(47, 4) = 1

        VTabellaVariabiliNEW(48, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(48, 2) = "F_StampaEtichetteNEW_VisualizzaRiga4"
        VTabellaVariabiliNEW(48, 4) = 0

        VTabellaVariabiliNEW(49, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(49, 2) = "F_StampaEtichetteNEW_VisualizzaRiga5"
        VTabellaVariabiliNEW(49, 4) = 0

        VTabellaVariabiliNEW(50, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(50, 2) = "F_StampaEtichetteNEW_VisualizzaCodiceABarre"
        ' The barcode is shown here, using the text in row 28 and the size and position in rows 29
        ' to 32.
        VTabellaVariabiliNEW(50, 4) = 1

        VTabellaVariabiliNEW(51, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(51, 2) = "F_StampaEtichetteNEW_TipoBarcode"
        ' TipoBarcode stays 1 and TipoQRCode 0, the same choice as layout "01". Here it matters,
        ' because row 50 makes the barcode visible.
        VTabellaVariabiliNEW(51, 4) = 1

        VTabellaVariabiliNEW(52, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(52, 2) = "F_StampaEtichetteNEW_TipoQRCode"
        VTabellaVariabiliNEW(52, 4) = 0

        VTabellaVariabiliNEW(53, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(53, 2) = "F_StampaEtichetteNEW_SoloBarcode"
        VTabellaVariabiliNEW(53, 4) = 0

        VTabellaVariabiliNEW(54, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(54, 2) = "F_StampaEtichetteNEW_CodiceFormatoCarta"
        VTabellaVariabiliNEW(54, 3) = ""

        VTabellaVariabiliNEW(55, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(55, 2) = "F_StampaEtichetteNEW_FormatoCarta"
        VTabellaVariabiliNEW(55, 3) = ""

        VTabellaVariabiliNEW(56, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(56, 2) = "F_StampaEtichetteNEW_CorsivoRiga1"
        VTabellaVariabiliNEW(56, 4) = 0

        VTabellaVariabiliNEW(57, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(57, 2) = "F_StampaEtichetteNEW_CorsivoRiga2"
        VTabellaVariabiliNEW(57, 4) = 0

        VTabellaVariabiliNEW(58, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(58, 2) = "F_StampaEtichetteNEW_CorsivoRiga3"
        VTabellaVariabiliNEW(58, 4) = 0

        VTabellaVariabiliNEW(59, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(59, 2) = "F_StampaEtichetteNEW_CorsivoRiga4"
        VTabellaVariabiliNEW(59, 4) = 0

        VTabellaVariabiliNEW(60, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(60, 2) = "F_StampaEtichetteNEW_CorsivoRiga5"
        VTabellaVariabiliNEW(60, 4) = 0

        VTabellaVariabiliNEW(61, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(61, 2) = "F_StampaEtichetteNEW_ColoreRiga1"
        ' The colour values are the same as in layout "01", so both layouts print every line in
        ' black.
        VTabellaVariabiliNEW(61, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(62, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(62, 2) = "F_StampaEtichetteNEW_ColoreRiga2"
        VTabellaVariabiliNEW(62, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(63, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(63, 2) = "F_StampaEtichetteNEW_ColoreRiga3"
        VTabellaVariabiliNEW(63, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(64, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(64, 2) = "F_StampaEtichetteNEW_ColoreRiga4"
        VTabellaVariabiliNEW(64, 3) = Color.Black.ToArgb

        VTabellaVariabiliNEW(65, 1) = ProgressivoConfigurazione
        VTabellaVariabiliNEW(65, 2) = "F_StampaEtichetteNEW_ColoreRiga5"
        VTabellaVariabiliNEW(65, 3) = Color.Black.ToArgb

        ' This runs only after all 65 rows of layout "02" are filled, so the array is complete
        ' before the save below. The same order is used for layout "01".
        Application.DoEvents()

        ' Saves layout "02". Until this runs, only layout "01" is saved by this method.
        ScriviInTabellaVariabiliNEW()

    End Sub


End Module
