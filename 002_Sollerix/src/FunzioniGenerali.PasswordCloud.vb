' Changes and clears cloud account passwords on the SQL server through OLE DB, and keeps the
' notice text and the time of the last password request that other code reads from shared globals.
' The password change connects with the old password, then updates the AccessoCloud row and runs
' ALTER LOGIN in one transaction. The other routines connect with the service credentials held in
' shared settings. ScriviDataEOraRichiestaPassword stores a day string and a time string in
' TabellaVariabili, and PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti reads them back to test for
' a request made less than 30 minutes ago. Every routine builds its SQL in the shared g_Comando
' variable, so its value only holds until the next call.
Imports System.Data.OleDb

Partial Module FunzioniGenerali



#Region "GESTIONE CLOUD"
    ''' <summary>
    ''' Two steps run on a connection that logs in with the old password, so a wrong old password
    ''' makes Open throw before anything is changed. The two steps run in one transaction.
    ''' </summary>
    Public Sub SalvaPasswordCloudSuServer(ByVal CloudCodeTMP As String, ByVal PasswordOLD As String, ByVal PasswordNEW As String)
        Dim cnn As New OleDbConnection
        Dim cms As New OleDbCommand

        'start19-05-2021 
        ''aggiornamento corretto
        Select Case g_NomeSoftware
            Case "Sollerix"
                cnn.ConnectionString = "provider=sqloledb;" & _
                             "Data Source=" & IPServerSQL & ";" & _
                             "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                             "User Id=" & UserServerSQL & ";" & _
                             "Password=SollerixPWD0_" & PasswordOLD & ";"
            Case "Winvoice"
                cnn.ConnectionString = "provider=sqloledb;" & _
                             "Data Source=" & IPServerSQL & ";" & _
                             "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                             "User Id=" & UserServerSQL & ";" & _
                             "Password=WinvoicePWD0_" & PasswordOLD & ";"
            Case "XBill"
                cnn.ConnectionString = "provider=sqloledb;" & _
                             "Data Source=" & IPServerSQL & ";" & _
                             "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                             "User Id=" & UserServerSQL & ";" & _
                             "Password=XBillPWD0_" & PasswordOLD & ";"
            ' Any unknown application name uses the Sollerix prefix. The Case Else branches in the
            ' later Select blocks do the same, so they must be kept in step with this one.
            Case Else
                cnn.ConnectionString = "provider=sqloledb;" & _
                             "Data Source=" & IPServerSQL & ";" & _
                             "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                             "User Id=" & UserServerSQL & ";" & _
                             "Password=SollerixPWD0_" & PasswordOLD & ";"
        End Select
        'end19-05-2021 

        cnn.Open()
        ' Open sits outside the Try, so if the old password is rejected the exception leaves
        ' before the transaction exists and before the Finally.
        Dim tx As OleDbTransaction = cnn.BeginTransaction()
        Try

        ' The stored password and the login name get the same application prefixes as the
        ' connection string above, so the row and the server login stay matched. For example, code
        ' "ABC" in the first case gives login "WFLG_ABC".
        Dim ValorePasswordNEW As String
        Dim ValoreLogin As String

        'start19-05-2021 
        ''aggiornamento corretto
        Select Case g_NomeSoftware
            Case "Sollerix"
                ValorePasswordNEW = "SollerixPWD0_" & PasswordNEW
                ValoreLogin = "WFLG_" & CloudCodeTMP
            Case "Winvoice"
                ValorePasswordNEW = "WinvoicePWD0_" & PasswordNEW
                ValoreLogin = "WILG_" & CloudCodeTMP
            Case "XBill"
                ValorePasswordNEW = "XBillPWD0_" & PasswordNEW
                ValoreLogin = "XBLG_" & CloudCodeTMP
            Case Else
                ValorePasswordNEW = "SollerixPWD0_" & PasswordNEW
                ValoreLogin = "WFLG_" & CloudCodeTMP
        End Select
        ' The table row is updated first. If the ALTER LOGIN below then fails, the transaction is
        ' rolled back and the row keeps the old password.
        g_Comando = "UPDATE AccessoCloud SET WF_Password = ?" & _
        " WHERE WF_Login = ? "
        'end19-05-2021 

        cms.CommandText = g_Comando
        cms.Connection = cnn
        ' OLE DB parameters are positional, so these two must be added in the order of the ?
        ' markers: new password first, then login.
        cms.Parameters.AddWithValue("?", ValorePasswordNEW)
        cms.Parameters.AddWithValue("?", ValoreLogin)
        cms.Transaction = tx
        cms.ExecuteNonQuery()


        ' The command object is reused for the ALTER LOGIN text, which has no ? markers, so the
        ' parameters from the UPDATE are cleared first.
        cms.Dispose()
        cms.Parameters.Clear()

        ' The login name and passwords are written into the SQL text itself. Single quotes are
        ' doubled for string literals and ] is doubled for the bracketed name, so code "a]b"
        ' becomes [WFLG_a]]b].
        Dim LoginSQL As String = Replace(CloudCodeTMP, "'", "''")
        Dim LoginIdentificatore As String = Replace(CloudCodeTMP, "]", "]]")
        Dim PasswordNEWSQL As String = Replace(PasswordNEW, "'", "''")
        Dim PasswordOLDSQL As String = Replace(PasswordOLD, "'", "''")

        'start19-05-2021 
        ''aggiornamento corretto
        Select Case g_NomeSoftware
            Case "Sollerix"
                ' If no login of that name exists, the IF skips the ALTER, and the commit below
                ' still keeps the table update. OLD_PASSWORD has the server check the current
                ' password again.
                g_Comando = "IF EXISTS (select * from sys.syslogins where name = 'WFLG_" & LoginSQL & "') ALTER LOGIN [WFLG_" & LoginIdentificatore & "] WITH PASSWORD = 'SollerixPWD0_" & PasswordNEWSQL & "' OLD_PASSWORD = 'SollerixPWD0_" & PasswordOLDSQL & "'"
            Case "Winvoice"
                g_Comando = "IF EXISTS (select * from sys.syslogins where name = 'WILG_" & LoginSQL & "') ALTER LOGIN [WILG_" & LoginIdentificatore & "] WITH PASSWORD = 'WinvoicePWD0_" & PasswordNEWSQL & "' OLD_PASSWORD = 'WinvoicePWD0_" & PasswordOLDSQL & "'"
            Case "XBill"
                g_Comando = "IF EXISTS (select * from sys.syslogins where name = 'XBLG_" & LoginSQL & "') ALTER LOGIN [XBLG_" & LoginIdentificatore & "] WITH PASSWORD = 'XBillPWD0_" & PasswordNEWSQL & "' OLD_PASSWORD = 'XBillPWD0_" & PasswordOLDSQL & "'"
            Case Else
                g_Comando = "IF EXISTS (select * from sys.syslogins where name = 'WFLG_" & LoginSQL & "') ALTER LOGIN [WFLG_" & LoginIdentificatore & "] WITH PASSWORD = 'SollerixPWD0_" & PasswordNEWSQL & "' OLD_PASSWORD = 'SollerixPWD0_" & PasswordOLDSQL & "'"
        End Select
        'end19-05-2021 


        cms.CommandText = g_Comando
        cms.Connection = cnn
        cms.Transaction = tx
        cms.ExecuteNonQuery()
        ' Commit is reached only when both statements succeed; any exception goes straight to the
        ' Finally without committing.
        tx.Commit()

        Finally
        cms.Dispose()
        cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the Password column to null in DBUtenti.Attivazioni for one cloud code, using the
    ''' service account rather than the user's password. If no row matches, nothing changes.
    ''' </summary>
    Public Sub CancellaPasswordCloudSuServer(ByVal CloudCodeTMP As String)
        Dim cnn As New OleDbConnection
        Dim cms As New OleDbCommand


        cnn.ConnectionString = "provider=sqloledb;" & _
                         "Data Source=" & IPServerSQL & ";" & _
                         "Initial Catalog=DBUtenti;" & _
                         "User Id=" & UserServerSQL & ";" & _
                         "Password=" & PasswordServerSQL & ";"

        cnn.Open()
        Try

        g_Comando = "UPDATE Attivazioni SET "
        g_Comando = g_Comando & "Password = null "
        g_Comando = g_Comando & "WHERE CloudCode = ? "


        cms.CommandText = g_Comando
        cms.Connection = cnn
        ' A Nothing code is sent as an empty string, so it only matches rows whose CloudCode is
        ' empty.
        cms.Parameters.AddWithValue("?", If(CloudCodeTMP, String.Empty))
        cms.ExecuteNonQuery()

        Finally
        cms.Dispose()
        cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the title, link and message for cloud users from the Parametri row with Indice 1 into
    ''' three globals.
    ''' </summary>
    Public Sub LeggiParametriCloud()
        Dim cms As New OleDbCommand
        Dim cnn As New OleDbConnection
        Dim dr As OleDbDataReader

        ' The globals are cleared first, so they stay empty when the row is missing or the query
        ' throws.
        g_TitoloMessaggioPerUtentiCloud = ""
        g_LinkTitoloMessaggioPerUtentiCloud = ""
        g_MessaggioPerUtentiCloud = ""


        cnn.ConnectionString = "provider=sqloledb;" & _
                         "Data Source=" & IPServerSQL & ";" & _
                         "Initial Catalog=DBUtenti;" & _
                         "User Id=" & UserServerSQL & ";" & _
                         "Password=" & PasswordServerSQL & ";"
        cnn.Open()
        Try
        g_Comando = "Select TitoloMessaggio, LinkTitoloMessaggio, Messaggio " & _
                    "FROM Parametri " & _
                    "WHERE Indice = 1 "

        cms.CommandText = g_Comando
        cms.Connection = cnn
        dr = cms.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()

            ' A null column becomes an empty string, so callers never receive DBNull in these
            ' globals.
            If IsDBNull(dr("TitoloMessaggio")) = False Then
                g_TitoloMessaggioPerUtentiCloud = dr("TitoloMessaggio")
            Else
                g_TitoloMessaggioPerUtentiCloud = ""
            End If
            If IsDBNull(dr("LinkTitoloMessaggio")) = False Then
                g_LinkTitoloMessaggioPerUtentiCloud = dr("LinkTitoloMessaggio")
            Else
                g_LinkTitoloMessaggioPerUtentiCloud = ""
            End If
            If IsDBNull(dr("Messaggio")) = False Then
                g_MessaggioPerUtentiCloud = dr("Messaggio")
            Else
                g_MessaggioPerUtentiCloud = ""
            End If
        End If
        Finally
        ' The reader is closed only if ExecuteReader got as far as returning one.
        If dr IsNot Nothing Then dr.Close()
        cnn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Returns a Boolean in an Object: True only when the stored request day is today and the
    ''' stored time is under 30 minutes before now. Errors are ignored under On Error Resume Next,
    ''' and the result starts as False.
    ''' </summary>
    Public Function PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti() As Object

        Dim cms As New OleDbCommand
        Dim cnn As New OleDbConnection
        Dim dr As OleDbDataReader

        Dim GiornoRichiestaPasswordCloud As String
        Dim OraRichiestaPasswordCloud As String
        On Error Resume Next
        PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti = False


        cnn.ConnectionString = "provider=sqloledb;" & _
                         "Data Source=" & IPServerSQL & ";" & _
                         "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                         "User Id=" & UserServerSQL & ";" & _
                         "Password=" & PasswordServerSQL & ";"
        cnn.Open()
        ''giorno
        g_Comando = "Select ValoreString " & _
                    "FROM TabellaVariabili where nomevariabile = 'GiornoRichiestaPasswordCloud' "

        cms.CommandText = g_Comando
        cms.Connection = cnn
        dr = cms.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            GiornoRichiestaPasswordCloud = dr("ValoreString")
        Else
            'non esiste data valida 
            GiornoRichiestaPasswordCloud = ""
        End If
        dr.Close()
        ' A missing row gives an empty string, which fails IsDateCris. A day other than today also
        ' returns False before the time is read.
        If DateValue(GiornoRichiestaPasswordCloud) <> Now.Date Or IsDateCris(GiornoRichiestaPasswordCloud) = False Then
            PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti = False
            cnn.Close()
            Exit Function
        End If
        ''giorno

        ''ora
        g_Comando = "Select ValoreString " & _
                    "FROM TabellaVariabili where nomevariabile = 'OraRichiestaPasswordCloud' "

        cms.CommandText = g_Comando
        cms.Connection = cnn
        dr = cms.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            OraRichiestaPasswordCloud = dr("ValoreString")
        Else
            'non esiste data valida 
            OraRichiestaPasswordCloud = ""
        End If
        dr.Close()
        cnn.Close()
        ' An empty or unparsable stored time returns False.
        If IsDateCris(OraRichiestaPasswordCloud) = False Then
            PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti = False
            Exit Function
        End If
        ''ora

        If DateDiff(DateInterval.Minute, TimeValue(OraRichiestaPasswordCloud), TimeValue(FormatDateTime(Now, 4))) < 30 Then
            PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti = True
        Else
            PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti = False
        End If
        On Error GoTo 0
        Exit Function
    End Function

    ''' <summary>
    ''' Records the current day and time as the moment of a password request, for
    ''' PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti to read back. Errors are ignored, so a failed
    ''' write gives no sign to the caller.
    ''' </summary>
    Public Sub ScriviDataEOraRichiestaPassword()
        ''scrive nelle due tabelle con campo valorestring la data e l'ora nel database partita IVA
        Dim cms As New OleDbCommand
        Dim cnn As New OleDbConnection

        On Error Resume Next
        cnn.ConnectionString = "provider=sqloledb;" & _
                             "Data Source=" & IPServerSQL & ";" & _
                             "Initial Catalog=" & g_NomeDataBaseinCloud & ";" & _
                             "User Id=" & UserServerSQL & ";" & _
                             "Password=" & PasswordServerSQL & ";"

        cnn.Open()
        ''cancello eventuali valori presenti
        g_Comando = "DELETE FROM TabellaVariabili where nomevariabile = 'GiornoRichiestaPasswordCloud'; "
        g_Comando = g_Comando & "DELETE FROM TabellaVariabili where nomevariabile = 'OraRichiestaPasswordCloud' "
        cms.CommandText = g_Comando
        cms.Connection = cnn
        cms.ExecuteNonQuery()
        cms.Dispose()

        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
        g_Comando = g_Comando & "VALUES ("
        g_Comando = g_Comando & "'GiornoRichiestaPasswordCloud',"
        ' Format 2 is the short date and format 4 is the short time in the current culture, which
        ' DateValue and TimeValue parse back when the values are read.
        g_Comando = g_Comando & "'" & FormatDateTime(Now, 2) & "'"
        g_Comando = g_Comando & ");"
        g_Comando = g_Comando & "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
        g_Comando = g_Comando & "VALUES ("
        g_Comando = g_Comando & "'OraRichiestaPasswordCloud',"
        g_Comando = g_Comando & "'" & FormatDateTime(Now, 4) & "'"
        g_Comando = g_Comando & ")"

        cms.CommandText = g_Comando
        cms.Connection = cnn
        cms.ExecuteNonQuery()
        cms.Dispose()
        cnn.Close()
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Returns True only for strings that IsDate accepts and whose year is after 1900. For example,
    ''' "01/01/1900" gives False and "" gives False.
    ''' </summary>
    Public Function IsDateCris(ByVal DataTMP As String) As Boolean
        If IsDate(DataTMP) = True Then
            If DateValue(DataTMP).Year > 1900 Then
                IsDateCris = True
            Else
                IsDateCris = False
            End If
        Else
            IsDateCris = False
        End If
    End Function
#End Region
End Module
