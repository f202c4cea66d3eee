' Manages the XML export and send form: on activation it loads company data once while a flag is
' set, then checks for missing areas. On closing it clears the shared globals that describe the
' invoice to export or send. When that global was empty, closing also saves the checkbox options
' and the per-customer article code label for reuse.
Imports Sollerix.com.welretec

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        Close()

    End Sub

    Private Sub F_EsportazioneInvioXML_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        If CaricaDatiAziendali = True Then

            CaricaDatiAziendaliFE()
            ' The flag is cleared at once, so later activations, such as returning focus, skip
            ' reloading and rechecking.
            CaricaDatiAziendali = False

            '=======================================================================================
            '        CONTROLLO AREE MANCANTI
            ControllaErrori()

        End If

    End Sub

    Private Sub F_EsportazioneInvioXML_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Options are saved only when no invoice was passed in; with one, the description global
        ' is also cleared.
        If g_InviaEsportaFattura <> "" Then

            g_IndiceFatturaDaEsportareInviare = 0
            g_InviaEsportaFattura = ""
            g_DescrizionwFatturaDaEsportareInviare = ""

        Else

            g_IndiceFatturaDaEsportareInviare = 0
            g_InviaEsportaFattura = ""

            ' Boolean.GetHashCode returns 1 for True and 0 for False, so each option is stored as
            ' 1 or 0.
            ScriviVarInteger("F_EsportazioneXML_NonEsportareCodiciArticolo", NonEsportareCodiciArticolo.Checked.GetHashCode)
            ScriviVarInteger("F_EsportazioneXML_NonEsportareImportoBollo", NonEsportareImportoBollo.Checked.GetHashCode)
            ScriviVarInteger("F_EsportazioneXML_EsportaRigheDescrittive", EsportaRigheDescrittive.Checked.GetHashCode)

            If CodiceAnagrafica.Text <> "" Then
                ' The default label "CodArt" is stored as exactly "CodArt", replacing any earlier
                ' custom label. Surrounding spaces are ignored in this comparison, but for any
                ' other label the untrimmed text is what gets saved.
                ScriviVarString("F_EsportazioneXML_EtichettaCodiceArticoloCliente_" & CodiceAnagrafica.Text, If(Trim(EtichettaCodiceArticoloCliente.Text) = "CodArt", "CodArt", EtichettaCodiceArticoloCliente.Text))
            End If

        End If

    End Sub

End Class
