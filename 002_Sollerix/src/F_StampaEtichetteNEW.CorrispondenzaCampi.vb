' Fills the choice lists of a label-printing form so the user can pick which data field goes on
' each of five printed text rows and what the single barcode slot encodes. The one routine
' switches on the global caller name in g_ChiChiamaStampaEtichetteNEW, so that variable must be
' set before the routine runs, and each recognised caller gets its own field vocabulary. Within a
' branch all five row combos receive an identical list, while the barcode combo gets a short list
' of symbol kinds. Some entries come from global field-name variables, from CampoAltroTMP or from
' checkbox states on F_Documenti, so the lists show those values as they are at the moment of the
' call.
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the items of TipoColonnaRiga1 to TipoColonnaRiga5 and TipoColonnaBarcode and
    ''' touches no other control. Every branch clears a combo before adding to it, so calling the
    ''' routine again, for example after the caller name changes, replaces the lists instead of
    ''' stacking duplicate entries. Within each combo the items are added in a fixed order, so an
    ''' item's position in the list depends on which branch ran and, for document rows, on two
    ''' checkboxes.
    ''' </summary>
    Public Sub CaricaComboCorrispondenzaCampi()

        ' The caller name is compared with each Case string under the project's Option Compare
        ' setting. There is no Case Else: a name that matches none of the five branches leaves all
        ' six combos exactly as they were, neither cleared nor refilled, so entries from an
        ' earlier call stay visible.
        Select Case g_ChiChiamaStampaEtichetteNEW
            ' Both registry screens get the same list: identity, address and phone fields followed
            ' by nine configurable field names. That makes 23 items per row combo: the blank, 13
            ' fixed entries and the nine custom names.
            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche"
                TipoColonnaRiga1.Items.Clear()
                ' The empty first entry lets a row be left without a field. Every combo in every
                ' branch starts with it, so index 0 is always the blank choice once any branch has
                ' run.
                TipoColonnaRiga1.Items.Add("")
                TipoColonnaRiga1.Items.Add("Codice")

                TipoColonnaRiga1.Items.Add("RagioneSociale")
                TipoColonnaRiga1.Items.Add("Cognome")
                TipoColonnaRiga1.Items.Add("Nome")
                TipoColonnaRiga1.Items.Add("Indirizzo")
                TipoColonnaRiga1.Items.Add("Cap")
                TipoColonnaRiga1.Items.Add("Comune")
                TipoColonnaRiga1.Items.Add("Provincia")
                ' This combined entry is offered in addition to the separate Cap, Comune and
                ' Provincia entries above it, so a single row can show all three or each can go on
                ' its own row.
                TipoColonnaRiga1.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga1.Items.Add("TelefonoCasa")
                TipoColonnaRiga1.Items.Add("TelefonoUfficio")
                TipoColonnaRiga1.Items.Add("CellularePersonale")
                TipoColonnaRiga1.Items.Add("CellulareUfficio")
                ' Each custom name is shortened by one trailing character: Mid from position 1
                ' with length Len - 1 keeps everything except the last character, so a stored name
                ' of seven characters appears as its first six. Each of these globals must hold at
                ' least one character, because for an empty or Nothing value Len gives 0, the
                ' length becomes -1 and Mid raises an ArgumentException, which stops the routine
                ' with the later combos still unfilled.
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1))

                ' Row 2 repeats row 1 item for item. A change to this vocabulary has to be made in
                ' all five row blocks of the branch, or the rows will offer different choices and
                ' matching positions will no longer mean the same field.
                TipoColonnaRiga2.Items.Clear()
                TipoColonnaRiga2.Items.Add("")
                TipoColonnaRiga2.Items.Add("Codice")
                TipoColonnaRiga2.Items.Add("RagioneSociale")
                TipoColonnaRiga2.Items.Add("Cognome")
                TipoColonnaRiga2.Items.Add("Nome")
                TipoColonnaRiga2.Items.Add("Indirizzo")
                TipoColonnaRiga2.Items.Add("Cap")
                TipoColonnaRiga2.Items.Add("Comune")
                TipoColonnaRiga2.Items.Add("Provincia")
                TipoColonnaRiga2.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga2.Items.Add("TelefonoCasa")
                TipoColonnaRiga2.Items.Add("TelefonoUfficio")
                TipoColonnaRiga2.Items.Add("CellularePersonale")
                TipoColonnaRiga2.Items.Add("CellulareUfficio")
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1))

                ' Row 3 gets the same list; the custom names are read and trimmed again here, so
                ' the same non-empty rule applies to every block that uses them.
                TipoColonnaRiga3.Items.Clear()
                TipoColonnaRiga3.Items.Add("")
                TipoColonnaRiga3.Items.Add("Codice")
                TipoColonnaRiga3.Items.Add("RagioneSociale")
                TipoColonnaRiga3.Items.Add("Cognome")
                TipoColonnaRiga3.Items.Add("Nome")
                TipoColonnaRiga3.Items.Add("Indirizzo")
                TipoColonnaRiga3.Items.Add("Cap")
                TipoColonnaRiga3.Items.Add("Comune")
                TipoColonnaRiga3.Items.Add("Provincia")
                TipoColonnaRiga3.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga3.Items.Add("TelefonoCasa")
                TipoColonnaRiga3.Items.Add("TelefonoUfficio")
                TipoColonnaRiga3.Items.Add("CellularePersonale")
                TipoColonnaRiga3.Items.Add("CellulareUfficio")
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1))

                ' Row 4, identical to the rows above it.
                TipoColonnaRiga4.Items.Clear()
                TipoColonnaRiga4.Items.Add("")
                TipoColonnaRiga4.Items.Add("Codice")
                TipoColonnaRiga4.Items.Add("RagioneSociale")
                TipoColonnaRiga4.Items.Add("Cognome")
                TipoColonnaRiga4.Items.Add("Nome")
                TipoColonnaRiga4.Items.Add("Indirizzo")
                TipoColonnaRiga4.Items.Add("Cap")
                TipoColonnaRiga4.Items.Add("Comune")
                TipoColonnaRiga4.Items.Add("Provincia")
                TipoColonnaRiga4.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga4.Items.Add("TelefonoCasa")
                TipoColonnaRiga4.Items.Add("TelefonoUfficio")
                TipoColonnaRiga4.Items.Add("CellularePersonale")
                TipoColonnaRiga4.Items.Add("CellulareUfficio")
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1))

                ' Row 5, the last text row, identical to the rows above it.
                TipoColonnaRiga5.Items.Clear()
                TipoColonnaRiga5.Items.Add("")
                TipoColonnaRiga5.Items.Add("Codice")
                TipoColonnaRiga5.Items.Add("RagioneSociale")
                TipoColonnaRiga5.Items.Add("Cognome")
                TipoColonnaRiga5.Items.Add("Nome")
                TipoColonnaRiga5.Items.Add("Indirizzo")
                TipoColonnaRiga5.Items.Add("Cap")
                TipoColonnaRiga5.Items.Add("Comune")
                TipoColonnaRiga5.Items.Add("Provincia")
                TipoColonnaRiga5.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga5.Items.Add("TelefonoCasa")
                TipoColonnaRiga5.Items.Add("TelefonoUfficio")
                TipoColonnaRiga5.Items.Add("CellularePersonale")
                TipoColonnaRiga5.Items.Add("CellulareUfficio")
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1))

                ' For registry records the barcode combo offers only QRCode besides the blank, so
                ' here index 1 is QRCode.
                TipoColonnaBarcode.Items.Clear()
                TipoColonnaBarcode.Items.Add("")
                TipoColonnaBarcode.Items.Add("QRCode")
                ' Setting Text to the empty string makes the box show blank, so a barcode choice
                ' left over from a previous caller is not carried into this one. The five row
                ' combos get no such Text reset in any branch.
                TipoColonnaBarcode.Text = ""

            ' Article and warehouse callers share a price-oriented list: code, description, UM and
            ' VAT code, then the purchase price and five sale prices, each followed by its ii
            ' variant. After the blank come 16 fixed entries, then four configurable names and
            ' Gruppo Provv., for 22 items per row combo.
            Case "F_SchedaArticolo", "F_Magazzino"
                TipoColonnaRiga1.Items.Clear()
                TipoColonnaRiga1.Items.Add("")
                TipoColonnaRiga1.Items.Add("Codice")
                TipoColonnaRiga1.Items.Add("Descrizione")
                TipoColonnaRiga1.Items.Add("UM")
                TipoColonnaRiga1.Items.Add("CodiceIVA")
                TipoColonnaRiga1.Items.Add("PrezzoAcquisto")
                TipoColonnaRiga1.Items.Add("PrezzoAcquistoii")
                TipoColonnaRiga1.Items.Add("PrezzoVendita1")
                TipoColonnaRiga1.Items.Add("PrezzoVendita1ii")
                TipoColonnaRiga1.Items.Add("PrezzoVendita2")
                TipoColonnaRiga1.Items.Add("PrezzoVendita2ii")
                TipoColonnaRiga1.Items.Add("PrezzoVendita3")
                TipoColonnaRiga1.Items.Add("PrezzoVendita3ii")
                TipoColonnaRiga1.Items.Add("PrezzoVendita4")
                TipoColonnaRiga1.Items.Add("PrezzoVendita4ii")
                TipoColonnaRiga1.Items.Add("PrezzoVendita5")
                TipoColonnaRiga1.Items.Add("PrezzoVendita5ii")
                ' Only four configurable article names are used here, shortened by their last
                ' character in the same way as the registry names, so each must be at least one
                ' character long.
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
                TipoColonnaRiga1.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
                ' Gruppo Provv. follows the custom names, so its index is 21 only while exactly
                ' four custom names come before it.
                TipoColonnaRiga1.Items.Add("Gruppo Provv.")

                ' Row 2 receives the same 22 entries in the same order as row 1.
                TipoColonnaRiga2.Items.Clear()
                TipoColonnaRiga2.Items.Add("")
                TipoColonnaRiga2.Items.Add("Codice")
                TipoColonnaRiga2.Items.Add("Descrizione")
                TipoColonnaRiga2.Items.Add("UM")
                TipoColonnaRiga2.Items.Add("CodiceIVA")
                TipoColonnaRiga2.Items.Add("PrezzoAcquisto")
                TipoColonnaRiga2.Items.Add("PrezzoAcquistoii")
                TipoColonnaRiga2.Items.Add("PrezzoVendita1")
                TipoColonnaRiga2.Items.Add("PrezzoVendita1ii")
                TipoColonnaRiga2.Items.Add("PrezzoVendita2")
                TipoColonnaRiga2.Items.Add("PrezzoVendita2ii")
                TipoColonnaRiga2.Items.Add("PrezzoVendita3")
                TipoColonnaRiga2.Items.Add("PrezzoVendita3ii")
                TipoColonnaRiga2.Items.Add("PrezzoVendita4")
                TipoColonnaRiga2.Items.Add("PrezzoVendita4ii")
                TipoColonnaRiga2.Items.Add("PrezzoVendita5")
                TipoColonnaRiga2.Items.Add("PrezzoVendita5ii")
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
                TipoColonnaRiga2.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
                TipoColonnaRiga2.Items.Add("Gruppo Provv.")

                ' Row 3, same article list; edits to the vocabulary must be copied to every row
                ' block of this branch.
                TipoColonnaRiga3.Items.Clear()
                TipoColonnaRiga3.Items.Add("")
                TipoColonnaRiga3.Items.Add("Codice")
                TipoColonnaRiga3.Items.Add("Descrizione")
                TipoColonnaRiga3.Items.Add("UM")
                TipoColonnaRiga3.Items.Add("CodiceIVA")
                TipoColonnaRiga3.Items.Add("PrezzoAcquisto")
                TipoColonnaRiga3.Items.Add("PrezzoAcquistoii")
                TipoColonnaRiga3.Items.Add("PrezzoVendita1")
                TipoColonnaRiga3.Items.Add("PrezzoVendita1ii")
                TipoColonnaRiga3.Items.Add("PrezzoVendita2")
                TipoColonnaRiga3.Items.Add("PrezzoVendita2ii")
                TipoColonnaRiga3.Items.Add("PrezzoVendita3")
                TipoColonnaRiga3.Items.Add("PrezzoVendita3ii")
                TipoColonnaRiga3.Items.Add("PrezzoVendita4")
                TipoColonnaRiga3.Items.Add("PrezzoVendita4ii")
                TipoColonnaRiga3.Items.Add("PrezzoVendita5")
                TipoColonnaRiga3.Items.Add("PrezzoVendita5ii")
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
                TipoColonnaRiga3.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
                TipoColonnaRiga3.Items.Add("Gruppo Provv.")

                ' Row 4, same article list as the rows above.
                TipoColonnaRiga4.Items.Clear()
                TipoColonnaRiga4.Items.Add("")
                TipoColonnaRiga4.Items.Add("Codice")
                TipoColonnaRiga4.Items.Add("Descrizione")
                TipoColonnaRiga4.Items.Add("UM")
                TipoColonnaRiga4.Items.Add("CodiceIVA")
                TipoColonnaRiga4.Items.Add("PrezzoAcquisto")
                TipoColonnaRiga4.Items.Add("PrezzoAcquistoii")
                TipoColonnaRiga4.Items.Add("PrezzoVendita1")
                TipoColonnaRiga4.Items.Add("PrezzoVendita1ii")
                TipoColonnaRiga4.Items.Add("PrezzoVendita2")
                TipoColonnaRiga4.Items.Add("PrezzoVendita2ii")
                TipoColonnaRiga4.Items.Add("PrezzoVendita3")
                TipoColonnaRiga4.Items.Add("PrezzoVendita3ii")
                TipoColonnaRiga4.Items.Add("PrezzoVendita4")
                TipoColonnaRiga4.Items.Add("PrezzoVendita4ii")
                TipoColonnaRiga4.Items.Add("PrezzoVendita5")
                TipoColonnaRiga4.Items.Add("PrezzoVendita5ii")
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
                TipoColonnaRiga4.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
                TipoColonnaRiga4.Items.Add("Gruppo Provv.")

                ' Row 5, same article list as the rows above.
                TipoColonnaRiga5.Items.Clear()
                TipoColonnaRiga5.Items.Add("")
                TipoColonnaRiga5.Items.Add("Codice")
                TipoColonnaRiga5.Items.Add("Descrizione")
                TipoColonnaRiga5.Items.Add("UM")
                TipoColonnaRiga5.Items.Add("CodiceIVA")
                TipoColonnaRiga5.Items.Add("PrezzoAcquisto")
                TipoColonnaRiga5.Items.Add("PrezzoAcquistoii")
                TipoColonnaRiga5.Items.Add("PrezzoVendita1")
                TipoColonnaRiga5.Items.Add("PrezzoVendita1ii")
                TipoColonnaRiga5.Items.Add("PrezzoVendita2")
                TipoColonnaRiga5.Items.Add("PrezzoVendita2ii")
                TipoColonnaRiga5.Items.Add("PrezzoVendita3")
                TipoColonnaRiga5.Items.Add("PrezzoVendita3ii")
                TipoColonnaRiga5.Items.Add("PrezzoVendita4")
                TipoColonnaRiga5.Items.Add("PrezzoVendita4ii")
                TipoColonnaRiga5.Items.Add("PrezzoVendita5")
                TipoColonnaRiga5.Items.Add("PrezzoVendita5ii")
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
                TipoColonnaRiga5.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
                TipoColonnaRiga5.Items.Add("Gruppo Provv.")

                ' Article labels are the only single-record case offering a linear barcode.
                ' Barcode is added before QRCode, so index 1 means Barcode here while it means
                ' QRCode in the registry branch; only the item text is the same across branches.
                TipoColonnaBarcode.Items.Clear()
                TipoColonnaBarcode.Items.Add("")
                TipoColonnaBarcode.Items.Add("Barcode")
                TipoColonnaBarcode.Items.Add("QRCode")
                ' Clears the shown barcode choice, as in every other branch.
                TipoColonnaBarcode.Text = ""

            ' Document-holder labels use the registry list cut down to the identity and address
            ' fields, with one extra last entry instead of the nine configurable names. No global
            ' name is trimmed in this branch, so the empty-name rule of the registry branch does
            ' not apply.
            Case "Documento_StampaIntestatario"
                TipoColonnaRiga1.Items.Clear()
                TipoColonnaRiga1.Items.Add("")
                TipoColonnaRiga1.Items.Add("Codice")
                TipoColonnaRiga1.Items.Add("RagioneSociale")
                TipoColonnaRiga1.Items.Add("Cognome")
                TipoColonnaRiga1.Items.Add("Nome")
                TipoColonnaRiga1.Items.Add("Indirizzo")
                TipoColonnaRiga1.Items.Add("Cap")
                TipoColonnaRiga1.Items.Add("Comune")
                TipoColonnaRiga1.Items.Add("Provincia")
                TipoColonnaRiga1.Items.Add("Cap Comune (Pr.)")
                ' The last entry is whatever CampoAltroTMP holds when this runs, added as it is
                ' without trimming, so it must be set before the routine is called to carry its
                ' intended label. Each row's list here has 11 items: the blank, nine fixed fields
                ' and this one.
                TipoColonnaRiga1.Items.Add(CampoAltroTMP)

                ' Rows 2 to 5 repeat the same eleven entries, each reading CampoAltroTMP again.
                TipoColonnaRiga2.Items.Clear()
                TipoColonnaRiga2.Items.Add("")
                TipoColonnaRiga2.Items.Add("Codice")
                TipoColonnaRiga2.Items.Add("RagioneSociale")
                TipoColonnaRiga2.Items.Add("Cognome")
                TipoColonnaRiga2.Items.Add("Nome")
                TipoColonnaRiga2.Items.Add("Indirizzo")
                TipoColonnaRiga2.Items.Add("Cap")
                TipoColonnaRiga2.Items.Add("Comune")
                TipoColonnaRiga2.Items.Add("Provincia")
                TipoColonnaRiga2.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga2.Items.Add(CampoAltroTMP)

                TipoColonnaRiga3.Items.Clear()
                TipoColonnaRiga3.Items.Add("")
                TipoColonnaRiga3.Items.Add("Codice")
                TipoColonnaRiga3.Items.Add("RagioneSociale")
                TipoColonnaRiga3.Items.Add("Cognome")
                TipoColonnaRiga3.Items.Add("Nome")
                TipoColonnaRiga3.Items.Add("Indirizzo")
                TipoColonnaRiga3.Items.Add("Cap")
                TipoColonnaRiga3.Items.Add("Comune")
                TipoColonnaRiga3.Items.Add("Provincia")
                TipoColonnaRiga3.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga3.Items.Add(CampoAltroTMP)

                TipoColonnaRiga4.Items.Clear()
                TipoColonnaRiga4.Items.Add("")
                TipoColonnaRiga4.Items.Add("Codice")
                TipoColonnaRiga4.Items.Add("RagioneSociale")
                TipoColonnaRiga4.Items.Add("Cognome")
                TipoColonnaRiga4.Items.Add("Nome")
                TipoColonnaRiga4.Items.Add("Indirizzo")
                TipoColonnaRiga4.Items.Add("Cap")
                TipoColonnaRiga4.Items.Add("Comune")
                TipoColonnaRiga4.Items.Add("Provincia")
                TipoColonnaRiga4.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga4.Items.Add(CampoAltroTMP)

                TipoColonnaRiga5.Items.Clear()
                TipoColonnaRiga5.Items.Add("")
                TipoColonnaRiga5.Items.Add("Codice")
                TipoColonnaRiga5.Items.Add("RagioneSociale")
                TipoColonnaRiga5.Items.Add("Cognome")
                TipoColonnaRiga5.Items.Add("Nome")
                TipoColonnaRiga5.Items.Add("Indirizzo")
                TipoColonnaRiga5.Items.Add("Cap")
                TipoColonnaRiga5.Items.Add("Comune")
                TipoColonnaRiga5.Items.Add("Provincia")
                TipoColonnaRiga5.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga5.Items.Add(CampoAltroTMP)

                TipoColonnaBarcode.Items.Clear()
                TipoColonnaBarcode.Items.Add("")
                TipoColonnaBarcode.Items.Add("QRCode")
                TipoColonnaBarcode.Text = ""

            ' Destination labels get their own address list with Nazione, Telefono and Note and no
            ' configurable names, so this branch reads no global field-name variable. Each row
            ' combo ends up with 10 items: the blank and nine fixed fields.
            Case "Documento_StampaDestinazione"
                TipoColonnaRiga1.Items.Clear()
                TipoColonnaRiga1.Items.Add("")
                ' Destinazione takes the place that Codice and the name fields hold in the other
                ' lists, so index 1 does not mean the same field across branches.
                TipoColonnaRiga1.Items.Add("Destinazione")
                TipoColonnaRiga1.Items.Add("Indirizzo")
                TipoColonnaRiga1.Items.Add("Cap")
                TipoColonnaRiga1.Items.Add("Comune")
                TipoColonnaRiga1.Items.Add("Provincia")
                TipoColonnaRiga1.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga1.Items.Add("Nazione")
                TipoColonnaRiga1.Items.Add("Telefono")
                TipoColonnaRiga1.Items.Add("Note")

                ' Row 2 onward repeat the destination list unchanged.
                TipoColonnaRiga2.Items.Clear()
                TipoColonnaRiga2.Items.Add("")
                TipoColonnaRiga2.Items.Add("Destinazione")
                TipoColonnaRiga2.Items.Add("Indirizzo")
                TipoColonnaRiga2.Items.Add("Cap")
                TipoColonnaRiga2.Items.Add("Comune")
                TipoColonnaRiga2.Items.Add("Provincia")
                TipoColonnaRiga2.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga2.Items.Add("Nazione")
                TipoColonnaRiga2.Items.Add("Telefono")
                TipoColonnaRiga2.Items.Add("Note")

                TipoColonnaRiga3.Items.Clear()
                TipoColonnaRiga3.Items.Add("")
                TipoColonnaRiga3.Items.Add("Destinazione")
                TipoColonnaRiga3.Items.Add("Indirizzo")
                TipoColonnaRiga3.Items.Add("Cap")
                TipoColonnaRiga3.Items.Add("Comune")
                TipoColonnaRiga3.Items.Add("Provincia")
                TipoColonnaRiga3.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga3.Items.Add("Nazione")
                TipoColonnaRiga3.Items.Add("Telefono")
                TipoColonnaRiga3.Items.Add("Note")

                TipoColonnaRiga4.Items.Clear()
                TipoColonnaRiga4.Items.Add("")
                TipoColonnaRiga4.Items.Add("Destinazione")
                TipoColonnaRiga4.Items.Add("Indirizzo")
                TipoColonnaRiga4.Items.Add("Cap")
                TipoColonnaRiga4.Items.Add("Comune")
                TipoColonnaRiga4.Items.Add("Provincia")
                TipoColonnaRiga4.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga4.Items.Add("Nazione")
                TipoColonnaRiga4.Items.Add("Telefono")
                TipoColonnaRiga4.Items.Add("Note")

                TipoColonnaRiga5.Items.Clear()
                TipoColonnaRiga5.Items.Add("")
                TipoColonnaRiga5.Items.Add("Destinazione")
                TipoColonnaRiga5.Items.Add("Indirizzo")
                TipoColonnaRiga5.Items.Add("Cap")
                TipoColonnaRiga5.Items.Add("Comune")
                TipoColonnaRiga5.Items.Add("Provincia")
                TipoColonnaRiga5.Items.Add("Cap Comune (Pr.)")
                TipoColonnaRiga5.Items.Add("Nazione")
                TipoColonnaRiga5.Items.Add("Telefono")
                TipoColonnaRiga5.Items.Add("Note")

                ' Destination labels offer only QRCode for the barcode slot, the same as registry
                ' and document-holder labels.
                TipoColonnaBarcode.Items.Clear()
                TipoColonnaBarcode.Items.Add("")
                TipoColonnaBarcode.Items.Add("QRCode")
                TipoColonnaBarcode.Text = ""

            ' Document-row labels: the list depends on two checkboxes of F_Documenti, read through
            ' its default form instance, so their state at call time decides which entries exist.
            ' With both unchecked a row has 7 items; Lotti adds two and Seriali adds one, giving
            ' up to 10. Because the lot entries are appended before the identifier, the identifier
            ' sits at index 7 without lots and at index 9 with them.
            Case "Documento_StampaRigheDocumento"
                TipoColonnaRiga1.Items.Clear()
                TipoColonnaRiga1.Items.Add("")
                TipoColonnaRiga1.Items.Add("Codice")
                TipoColonnaRiga1.Items.Add("Descrizione")
                TipoColonnaRiga1.Items.Add("UM")
                TipoColonnaRiga1.Items.Add("CodiceIVA")
                TipoColonnaRiga1.Items.Add("Prezzo")
                TipoColonnaRiga1.Items.Add("Totale")
                ' Lotto and ScadenzaLotto are added together under one test, so they are either
                ' both present or both absent, and ScadenzaLotto always directly follows Lotto.
                If F_Documenti.Lotti.Checked = True Then
                    TipoColonnaRiga1.Items.Add("Lotto")
                    TipoColonnaRiga1.Items.Add("ScadenzaLotto")
                End If
                ' The identifier entry's text comes from g_NomeCodiceIdentificativoArticolo and is
                ' added whole, unlike the configurable names elsewhere, which lose their last
                ' character.
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaRiga1.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If

                ' Row 2 applies the same two checkbox tests, so all five rows expose the same
                ' optional entries in the same positions.
                TipoColonnaRiga2.Items.Clear()
                TipoColonnaRiga2.Items.Add("")
                TipoColonnaRiga2.Items.Add("Codice")
                TipoColonnaRiga2.Items.Add("Descrizione")
                TipoColonnaRiga2.Items.Add("UM")
                TipoColonnaRiga2.Items.Add("CodiceIVA")
                TipoColonnaRiga2.Items.Add("Prezzo")
                TipoColonnaRiga2.Items.Add("Totale")
                If F_Documenti.Lotti.Checked = True Then
                    TipoColonnaRiga2.Items.Add("Lotto")
                    TipoColonnaRiga2.Items.Add("ScadenzaLotto")
                End If
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaRiga2.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If

                ' Row 3, same fixed entries and the same conditional lot and identifier entries.
                TipoColonnaRiga3.Items.Clear()
                TipoColonnaRiga3.Items.Add("")
                TipoColonnaRiga3.Items.Add("Codice")
                TipoColonnaRiga3.Items.Add("Descrizione")
                TipoColonnaRiga3.Items.Add("UM")
                TipoColonnaRiga3.Items.Add("CodiceIVA")
                TipoColonnaRiga3.Items.Add("Prezzo")
                TipoColonnaRiga3.Items.Add("Totale")
                If F_Documenti.Lotti.Checked = True Then
                    TipoColonnaRiga3.Items.Add("Lotto")
                    TipoColonnaRiga3.Items.Add("ScadenzaLotto")
                End If
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaRiga3.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If

                ' Row 4, same list and conditions as the rows above.
                TipoColonnaRiga4.Items.Clear()
                TipoColonnaRiga4.Items.Add("")
                TipoColonnaRiga4.Items.Add("Codice")
                TipoColonnaRiga4.Items.Add("Descrizione")
                TipoColonnaRiga4.Items.Add("UM")
                TipoColonnaRiga4.Items.Add("CodiceIVA")
                TipoColonnaRiga4.Items.Add("Prezzo")
                TipoColonnaRiga4.Items.Add("Totale")
                If F_Documenti.Lotti.Checked = True Then
                    TipoColonnaRiga4.Items.Add("Lotto")
                    TipoColonnaRiga4.Items.Add("ScadenzaLotto")
                End If
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaRiga4.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If

                ' Row 5, same list and conditions as the rows above.
                TipoColonnaRiga5.Items.Clear()
                TipoColonnaRiga5.Items.Add("")
                TipoColonnaRiga5.Items.Add("Codice")
                TipoColonnaRiga5.Items.Add("Descrizione")
                TipoColonnaRiga5.Items.Add("UM")
                TipoColonnaRiga5.Items.Add("CodiceIVA")
                TipoColonnaRiga5.Items.Add("Prezzo")
                TipoColonnaRiga5.Items.Add("Totale")
                If F_Documenti.Lotti.Checked = True Then
                    TipoColonnaRiga5.Items.Add("Lotto")
                    TipoColonnaRiga5.Items.Add("ScadenzaLotto")
                End If
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaRiga5.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If

                ' The barcode list for document rows is the only one that can include a data field
                ' as well as symbol kinds.
                TipoColonnaBarcode.Items.Clear()
                TipoColonnaBarcode.Items.Add("")
                ' With Seriali checked the identifier name is inserted right after the blank,
                ' giving blank, identifier, Barcode, QRCode (4 items); unchecked it gives blank,
                ' Barcode, QRCode (3 items). The index of Barcode therefore moves from 1 to 2 with
                ' this checkbox.
                If F_Documenti.Seriali.Checked = True Then
                    TipoColonnaBarcode.Items.Add(g_NomeCodiceIdentificativoArticolo)
                End If
                ' Barcode and QRCode are always present in this branch, after the optional
                ' identifier.
                TipoColonnaBarcode.Items.Add("Barcode")
                TipoColonnaBarcode.Items.Add("QRCode")
                ' Resets the visible barcode choice, as every branch does, so no earlier selection
                ' survives a refill.
                TipoColonnaBarcode.Text = ""

        End Select
    End Sub
End Class
