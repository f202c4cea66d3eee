' Refreshes a fixed list of XSL stylesheets in a caller-given folder by replacing each one with
' the copy kept in the application's startup folder. Every file goes through the same two steps,
' delete then copy, one file after another with no error handling.
Imports System.IO
Imports System.Security.Cryptography

Imports System.Data.OleDb

Imports System.Data.Common

Imports System.Windows.Forms.ToolTip

Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports System.Math

Imports Ionic.Zip


Partial Module FunzioniGenerali


    ''' <summary>
    ''' PercorsoDestinazione must name an existing folder, or the first copy throws. Any IO
    ''' exception stops the sub there, so files earlier in the list are already refreshed and later
    ''' ones are left as they were.
    ''' </summary>
    Public Sub ResetCSSPerVisualizzazioneXML(PercorsoDestinazione As String)
        ' The old copy is deleted first because File.Copy without the overwrite flag throws when
        ' the target already exists. Without this step a second call on the same folder would
        ' fail.
        Dim PresenzaXSL As Boolean = IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\fatturaPA_v1_1.xsl")
        End If
        ' If the startup folder lacks a stylesheet, its copy in the destination is still deleted
        ' and not replaced. The destination then ends up without that file.
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\fatturaPA_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\fatturaPA_v1_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_1.xsl")
        End If
        ' The same delete-then-copy pair repeats for each name, so adding a stylesheet needs both
        ' the delete block and the copy block with the same file name.
        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\fatturaPA_v1_2_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\fatturaPA_v1_2_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl", PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl")
        End If

        ' A copy that fails after its delete leaves that file missing from the destination, since
        ' nothing restores it.
        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\FSM_10.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\FSM_10.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\FSM_10.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\FSM_10.xsl", PercorsoDestinazione & "\FSM_10.xsl")
        End If

        'SDI e Notifiche
        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\NS_v1_1.xsl")
        ' The destination path is built by string concatenation with a backslash, so a folder
        ' argument ending in a backslash yields a doubled separator.
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\NS_v1_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\NS_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\NS_v1_1.xsl", PercorsoDestinazione & "\NS_v1_1.xsl")
        End If

        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\RC_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\RC_v1_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\RC_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\RC_v1_1.xsl", PercorsoDestinazione & "\RC_v1_1.xsl")
        End If

        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\MC_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\MC_v1_1.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\MC_v1_1.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\MC_v1_1.xsl", PercorsoDestinazione & "\MC_v1_1.xsl")
        End If

        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\NE_v1_0.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\NE_v1_0.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\NE_v1_0.xsl")
        If PresenzaXSL = True Then
            IO.File.Copy(Application.StartupPath & "\NE_v1_0.xsl", PercorsoDestinazione & "\NE_v1_0.xsl")
        End If

        PresenzaXSL = IO.File.Exists(PercorsoDestinazione & "\DT_v1_0.xsl")
        If PresenzaXSL = True Then
            IO.File.Delete(PercorsoDestinazione & "\DT_v1_0.xsl")
        End If
        PresenzaXSL = IO.File.Exists(Application.StartupPath & "\DT_v1_0.xsl")
        If PresenzaXSL = True Then
            ' This is the last file in the list, so a successful return means every listed
            ' stylesheet present in the startup folder is now in the destination.
            IO.File.Copy(Application.StartupPath & "\DT_v1_0.xsl", PercorsoDestinazione & "\DT_v1_0.xsl")
        End If
    End Sub

End Module
