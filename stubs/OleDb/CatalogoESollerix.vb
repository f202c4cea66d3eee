' Stand-in for the vendor's ads catalogue eSollerix (SQL Server at IPServerPrincipaleSQL), which
' the ads forms (F_E_SchedaArticolo, F_E_ElencoArticoli) and the main window's ads counter reach
' through sqloledb. The first time a connection opens that catalogue, its local file (JetSql.vb)
' gets the catalogue's tables with only the columns the program reads and writes, and the
' configuration row of a server whose ads service is on; no user is banned.

Namespace OleDb

    Friend Module CatalogoESollerix

        Private ReadOnly Schema As String() = {
            "CREATE TABLE Inserzioni (Indice int IDENTITY(1,1) PRIMARY KEY, DataInserimento datetime, DataModifica datetime, Stato nvarchar(20), Offerta int, " &
                "Condizioni nvarchar(100), RagioneSociale nvarchar(255), Indirizzo nvarchar(255), Cap nvarchar(10), Comune nvarchar(100), Provincia nvarchar(10), Regione nvarchar(50), " &
                "PartitaIva nvarchar(20), TramiteTelefono int, TramiteEmail int, Telefono nvarchar(50), Web nvarchar(255), Email nvarchar(255), Categoria nvarchar(100), " &
                "CodiceArticolo nvarchar(50), DescrizioneArticolo255 nvarchar(255), SpecificheArticolo nvarchar(max), NomeFileImmagine nvarchar(255), Imponibile int, Ivato int, " &
                "PrezzoImponibile float, PrezzoIvato float, Prezzo float, CodiceIva nvarchar(20), ValoreIva float, TipoAttivita nvarchar(100), TipoVendita nvarchar(100), " &
                "Facebook nvarchar(255), NomeFileImmagine2 nvarchar(255), NomeFileImmagine3 nvarchar(255), NomeFileImmagine4 nvarchar(255), NomeFileImmagine5 nvarchar(255), Click int)",
            "CREATE TABLE ConfigurazionieSollerix (Indice int IDENTITY(1,1) PRIMARY KEY, ServizioeSollerixAbilitato int, NumeroAnnunciInseriti int, DataUltimoAnnuncioInserito datetime)",
            "CREATE TABLE UtentiBannati (Indice int IDENTITY(1,1) PRIMARY KEY, PartitaIva nvarchar(20))",
            "INSERT INTO ConfigurazionieSollerix (ServizioeSollerixAbilitato, NumeroAnnunciInseriti) VALUES (1, 0)"}

        ''' <summary>Called once the connection is open; does nothing for other catalogues or when the tables exist.</summary>
        Friend Sub Prepara(c As OleDbConnection)
            If Not String.Equals(c.Catalog, "eSollerix", StringComparison.OrdinalIgnoreCase) Then Return
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = "SELECT count(*) FROM sqlite_master WHERE type = 'table' AND name = 'Inserzioni' COLLATE NOCASE"
                If CLng(k.ExecuteScalar()) > 0 Then Return
            End Using
            For Each Sql As String In Schema
                Call New Global.OleDbCommand(Sql, c).ExecuteNonQuery()
            Next
        End Sub

    End Module

End Namespace
