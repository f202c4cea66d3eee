' Helpers for preparing Italian electronic invoice XML text and the values placed in it. They
' filter text fields to an allowed character set and rebuild a received invoice fragment into a
' standalone document with an XML declaration, a stylesheet instruction and a root element. They
' also pick the XSL stylesheet from the format code in the text, count decimals after a comma,
' strip spaces from an IBAN, write dates as ddMMyyyy and encode a sending sequence number in base
' 62. The functions keep no shared state and can be called in any order.
Imports System.Xml
Imports System.Xml.XPath

Imports System.Reflection

Imports System.Web

Imports System.Math
Imports System.Text


Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Newtonsoft.Json

Imports Sollerix.ModuloIVA
Imports Sollerix.CommonantiFunz
Imports Sollerix.DefDBFunz
Imports Sollerix.DefGeneraliFunz
Imports Sollerix.FileFunz
Imports Sollerix.HTMLFunz
Imports Sollerix.ImportValorizza
Imports Sollerix.JSONFunz
Imports Sollerix.MySQLFunz
Imports Sollerix.ScriptFunz
Imports Sollerix.StringheFunz
Imports Sollerix.VersioningFunz
Imports Sollerix.XMLFunz





Partial Module FunzioniGenerali


    ''' <summary>
    ''' Output has the same length as the input because each character is kept or replaced. The
    ''' typographic apostrophe becomes ', the euro sign becomes E, the en dash becomes -, and
    ''' anything else outside the listed set becomes a space. A Nothing input gives Len 0 and so
    ''' returns "". The return type is undeclared, so callers receive an Object holding a String.
    ''' </summary>
    Public Function PulisciStringaFeXml(ByVal StringaIn As String)

        Dim Carattere As String
        Dim STRPulito As String
        Dim ii As Long

        STRPulito = ""

        For ii = 1 To Len(StringaIn)
            Carattere = Mid(StringaIn, ii, 1)
            Select Case Carattere
                Case "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "&", " ",  "\", "|", "!", """", "£", "$", "%", "/", "(", ")", "=", "?", "'", "ì", "^", "é", "è", "[", "*", "+", "]", "@", "ò", "à", "#", "°", "ù", "_", "-", ".", ":", ",", ";", "«", "»", "{", "}", "÷", "Ø", "ø", "µ"
                Case "’"
                    Carattere = "'"
                Case "€"
                    Carattere = "E"
                Case "–"
                    Carattere = "-"
                Case Else
                    Carattere = " "
            End Select
            STRPulito = STRPulito + Carattere
        Next ii

        Return STRPulito

    End Function
    ''' <summary>
    ''' Everything before the first "&lt;FatturaElettronicaHeader" is discarded and replaced by a
    ''' declaration, a stylesheet instruction and a new root carrying the version attribute. FSM10
    ''' gets the simplified-invoice root and the v1.0 namespace; the other codes get the v1.2 root.
    ''' The tail after the body is then cut and the root closed. If the header tag is never found
    ''' the result is "". If no format code matches, both href and versione stay empty.
    ''' </summary>
    Public Function PulisciTestoFatturaXML(ByVal StringaXMLTMP) As String

        On Error GoTo PulisciTestoFatturaXML_Err


        Dim FinalStringXML As String
        Dim XSLPerStile As String

        FinalStringXML = ""
        XSLPerStile = ""

        Dim VersioneFattura As String
        VersioneFattura = ""

        Dim a As Integer
        For a = 1 To Len(StringaXMLTMP)
            If Mid(StringaXMLTMP, a, 25) = "<FatturaElettronicaHeader" Then
                ' The codes are tested in a fixed order and each match overwrites the previous
                ' one, so the last code found wins. Text containing both FPR12 and FSM10 is
                ' treated as FSM10.
                If StringaXMLTMP.Contains("FPA12") Then
                    XSLPerStile = "fatturaPA_v1_2_1.xsl"
                    VersioneFattura = "FPA12"
                End If
                If StringaXMLTMP.Contains("FPR12") Then
                    XSLPerStile = "fatturaordinaria_v1_2_1.xsl"
                    VersioneFattura = "FPR12"
                End If
                If StringaXMLTMP.Contains("SDI11") Then
                    XSLPerStile = "fatturaPA_v1_1.xsl"
                    VersioneFattura = "SDI11"
                End If
                If StringaXMLTMP.Contains("FSM10") Then
                    XSLPerStile = "FSM_10.xsl"
                    VersioneFattura = "FSM10"
                End If
                If VersioneFattura = "FSM10" Then
                    FinalStringXML = "<?xml version=""1.0"" encoding=""utf-8""?><?xml-stylesheet type='text/xsl' href='" + XSLPerStile + "'?><p:FatturaElettronicaSemplificata xmlns:xs=""http://www.w3.org/2001/XMLSchema"" xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.0"" versione=""" + VersioneFattura + """>" + Mid(StringaXMLTMP, a)

                Else
                    FinalStringXML = "<?xml version=""1.0"" encoding=""utf-8""?><?xml-stylesheet type='text/xsl' href='" + XSLPerStile + "'?><p:FatturaElettronica xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"" xmlns:xs=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" versione=""" + VersioneFattura + """>" + Mid(StringaXMLTMP, a)
                End If
                Exit For
            End If
        Next

        'tolgo tutto il testo che si trova dopo </FatturaElettronicaBody> che corrisponde alla fine del corpo xml
        For a = 1 To Len(FinalStringXML)
            If VersioneFattura = "FSM10" Then
                ' The 49-character check skips a closing body tag that is immediately followed by
                ' another opening body tag, so every body of a multi-body file is kept. The cut
                ' happens at the first closing tag not followed that way. Keeping a+24 characters
                ' ends exactly on the 25-character tag's ">". For example, a tag starting at
                ' position 500 keeps characters 1 to 524.
                If Mid(FinalStringXML, a, 25) = "</FatturaElettronicaBody>" And Mid(FinalStringXML, a, 49) <> "</FatturaElettronicaBody><FatturaElettronicaBody>" Then
                    FinalStringXML = Mid(FinalStringXML, 1, a + 24) + "</p:FatturaElettronicaSemplificata>"
                    Exit For
                End If
            Else
                If Mid(FinalStringXML, a, 25) = "</FatturaElettronicaBody>" And Mid(FinalStringXML, a, 49) <> "</FatturaElettronicaBody><FatturaElettronicaBody>" Then
                    FinalStringXML = Mid(FinalStringXML, 1, a + 24) + "</p:FatturaElettronica>"
                    Exit For
                End If
            End If
        Next

        On Error GoTo 0
        Return FinalStringXML


' Any runtime error in the rebuild hands back the input text unchanged rather than a partial
' document.
PulisciTestoFatturaXML_Err:
        Return StringaXMLTMP
    End Function

    ''' <summary>
    ''' Uses the same code-to-stylesheet mapping and order as the rebuild above, so the last
    ''' matching code wins. Returns "" when no code is present.
    ''' </summary>
    Public Function TrovaFileCSSDaUtilizzare(ByVal TestiDelFile As String) As String

        Dim FileCSS As String

        FileCSS = ""

        If TestiDelFile.Contains("FPA12") Then
            FileCSS = "fatturaPA_v1_2_1.xsl"
        End If
        If TestiDelFile.Contains("FPR12") Then
            FileCSS = "fatturaordinaria_v1_2_1.xsl"
        End If
        If TestiDelFile.Contains("SDI11") Then
            FileCSS = "fatturaPA_v1_1.xsl"
        End If
        If TestiDelFile.Contains("FSM10") Then
            FileCSS = "FSM_10.xsl"
        End If

        Return FileCSS

    End Function


    ''' <summary>
    ''' Counts every character after the first comma, including later commas. "12,345" gives 3, and
    ''' "12.50" gives 0 because only a comma starts the count.
    ''' </summary>
    Public Function TrovaDecimaliDopoLaVirgola(ByVal Importo As String) As Integer
        Dim ContaDecimali As Integer
        Dim Tmp_Virgola_Trovata As Boolean

        ContaDecimali = 0
        Tmp_Virgola_Trovata = False

        For a = 1 To Importo.Length
            If Tmp_Virgola_Trovata Then
                ContaDecimali = ContaDecimali + 1
            End If
            If Mid(Importo, a, 1) = "," Then
                Tmp_Virgola_Trovata = True
            End If
        Next

        Return ContaDecimali
    End Function


    ''' <summary>
    ''' Only the space character is removed, so tabs and other whitespace remain. "IT60 X054"
    ''' becomes "IT60X054".
    ''' </summary>
    Public Function TogliSpaziDaIban(ByVal IbanTMP As String) As String
        Dim OutIban As String
        Dim a As Integer
        Dim Carattere As String

        OutIban = ""
        Carattere = ""

        For a = 1 To IbanTMP.Length
            Carattere = Mid(IbanTMP, a, 1)
            If Carattere <> " " Then
                OutIban = OutIban + Carattere
            End If
        Next

        Return OutIban
    End Function

    ''' <summary>
    ''' Returns "" whenever IsDateCris rejects the text. Otherwise it joins a two-digit day, a
    ''' two-digit month and a four-digit year, so day 5 and month 3 start the result with "0503".
    ''' </summary>
    Public Function PulisciData(ByVal DataTMP As String) As String
        PulisciData = ""
        If Not IsDateCris(DataTMP) Then
            Exit Function
        End If

        PulisciData = Format(DateValue(DataTMP).Day, "00") + Format(DateValue(DataTMP).Month, "00") + Format(DateValue(DataTMP).Year, "0000")
    End Function

    ''' <summary>
    ''' The parameter is copied to a local before the loop, so the caller's variable is not changed
    ''' despite ByRef. Each digit is the remainder mod 62 plus 1, because Mid is 1-based. For
    ''' example, 125 gives remainder 1 ("1"), then 2 ("2"), so "21" is padded to "00021". Zero
    ''' returns "0" unpadded, and results longer than five characters are not truncated.
    ''' </summary>
    Public Function CodificaProgressivoDiInvioBase62(ByRef NumeroDaCodificareTMP As Long) As String

        Dim NumeroDaCodificare As Long
        Dim StringaDb62 As String

        NumeroDaCodificare = NumeroDaCodificareTMP

        StringaDb62 = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"

        If NumeroDaCodificare = 0 Then
            CodificaProgressivoDiInvioBase62 = "0"
        Else
            Dim result As String = Nothing
            While NumeroDaCodificare <> 0
                result = Mid(StringaDb62, CInt(NumeroDaCodificare Mod 62 + 1), 1) + result
                NumeroDaCodificare = NumeroDaCodificare \ 62
            End While
            If result.Length < 5 Then
                Select Case result.Length
                    Case 4
                        result = "0" + result
                    Case 3
                        result = "00" + result
                    Case 2
                        result = "000" + result
                    Case 1
                        result = "0000" + result
                End Select
            End If
            CodificaProgressivoDiInvioBase62 = result
        End If

        Exit Function

    End Function

End Module
