' Transforms an XML file with an XSLT stylesheet and shows the resulting HTML in a browser control
' that the user can print. CaricaXML reads both paths from the FileDaVisualizzare and CSS
' controls, so they must be set before it runs. If either file is missing or the XML fails to
' parse, it shows an error and closes the form. The print link disables itself when clicked and is
' enabled again each time the form is activated.
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath

Public Class F_AnteprimaXML

    Private Sub F_AnteprimaXML_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Stampa.Enabled = True
    End Sub

    Private Sub F_AnteprimaXML_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub F_AnteprimaXML_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        ' Only the file name is shown, not its folder.
        LabelFile.Text = Path.GetFileName(FileDaVisualizzare.Text)
    End Sub

    Sub CaricaXML()

        If (File.Exists(FileDaVisualizzare.Text) = False) Or (File.Exists(CSS.Text) = False) Then
            MsgBox("Errore di visualizzazione!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        If (FileDaVisualizzare.Text = "") Or (CSS.Text = "") Then
            MsgBox("Errore di visualizzazione!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        Dim xmlDOC As New XmlDocument
        ' With no resolver, the document's external references such as DTDs are not fetched while
        ' loading.
        xmlDOC.XmlResolver = Nothing
        Try
            xmlDOC.Load(FileDaVisualizzare.Text)
        Catch ex As XmlException
            MsgBox("Errore di visualizzazione!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End Try

        Dim X As XPathNavigator = xmlDOC.CreateNavigator()

        Dim myXslt As New XslCompiledTransform()
        myXslt.Load(CSS.Text)

        Dim writer As New StringWriter

        ' The output is built in memory as a string and then written into the browser below.
        myXslt.Transform(X, Nothing, writer)

        ' Setting DocumentText first gives the control a document to open and write into.
        WebBrowser1.DocumentText = "0"
        WebBrowser1.Document.OpenNew(True)
        WebBrowser1.Document.Write(writer.ToString)
        WebBrowser1.Refresh()

    End Sub

    Private Sub Stampa_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Stampa.LinkClicked
        Stampa.Enabled = False
        WebBrowser1.ShowPrintDialog()

        Dim ResultPrint As DialogResult
        If ResultPrint = Windows.Forms.DialogResult.OK Then
            WebBrowser1.Print()
        End If

    End Sub

End Class
