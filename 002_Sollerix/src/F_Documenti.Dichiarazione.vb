Imports ActiveReports
Imports System.Math
Imports Sollerix.C_Stampa
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Newtonsoft
Imports ActiveReports.Export.Pdf
Imports Sollerix.UserManagement
Imports Sollerix.C_Fatture
Imports Sollerix.C_NumeroDecimali

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

End Class
