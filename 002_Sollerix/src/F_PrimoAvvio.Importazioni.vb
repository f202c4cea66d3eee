Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Object
Imports system.Data.OleDb
Imports Ionic.Zip


Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

End Class
