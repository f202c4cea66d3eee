' Declares private Boolean flags and a Date shared by this partial class's members, and calls
' InitializeComponent on construction.
Partial Public Class F_StatisticheNEW

    Dim NonFareSelectChangeCodiceDocumentoUscita As Boolean
    Dim NonFareSelectChangeCodiceDocumentoIngresso As Boolean
    Dim EsistenzaDocumentiConRitenutaTMP As Boolean

    Dim DataPrimaDiAprire As Date
    Dim SituazioneCheckPrimaDiCliccare As Boolean
    Dim NonEseguireAggiorna As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
