Imports System.IO
Imports Mono.Data.Sqlite

Namespace DatabaseTableAdapters

    ''' <summary>
    ''' The Patients table of Database in the SQLite file that My.Settings.SelvoliaConnectionString
    ''' names (a relative path is taken from the program's folder). A new file gets the schema of
    ''' Database.sql. After BeginTransaction every call runs in that transaction until it ends.
    ''' </summary>
    Public Class PatientsTableAdapter

        ''' <summary>
        ''' GetData and GetPatientByNumber share this column list, so Fill loads the same columns
        ''' into PatientsDataTable.
        ''' </summary>
        Private Const SelectText As String = "SELECT PatientID, PatientNumber, FirstName, LastName, BirthDate, Street, City, Zip, Notes, PatientCode FROM Patients"

        ''' <summary>
        ''' Only BeginTransaction assigns this field. While it has a Connection, CreateCommand puts
        ''' every command on that connection.
        ''' </summary>
        Private Transaction As SqliteTransaction

        ''' <summary>
        ''' The new connection stays open for the transaction, and this class never closes it. The
        ''' caller commits or rolls back through the returned object.
        ''' </summary>
        Public Function BeginTransaction() As SqliteTransaction
            Dim Connection As SqliteConnection = CreateConnection()
            Connection.Open()
            Transaction = Connection.BeginTransaction()
            Return Transaction
        End Function

        Public Function GetData() As Database.PatientsDataTable
            ' The data adapter opens a closed connection for Fill and closes it again afterwards.
            Return Fill(CreateCommand(SelectText))
        End Function

        Public Function GetPatientByNumber(ByVal PatientNumber As String) As Database.PatientsDataTable
            Dim Command As SqliteCommand = CreateCommand(SelectText & " WHERE PatientNumber = @PatientNumber")
            Command.Parameters.AddWithValue("@PatientNumber", PatientNumber)
            Return Fill(Command)
        End Function

        ''' <summary>
        ''' The highest patient number as a number, or Nothing for an empty table.
        ''' </summary>
        Public Function GetMaxPatientNumber() As Object
            ' The CAST makes the comparison numeric. As text "99" would beat "0100"; as integers
            ' 100 wins.
            Dim Command As SqliteCommand = CreateCommand("SELECT MAX(CAST(PatientNumber AS INTEGER)) FROM Patients")
            ' Opens the connection only when it finds it closed, and Finally closes only that one,
            ' so a transaction's open connection stays open.
            Dim Closed As Boolean = Command.Connection.State = ConnectionState.Closed
            If Closed Then Command.Connection.Open()
            Try
                Dim Value As Object = Command.ExecuteScalar()
                ' MAX over an empty table gives NULL, which comes back as DBNull and is returned
                ' as Nothing.
                If IsDBNull(Value) Then Return Nothing
                ' CInt throws OverflowException when the maximum is beyond the Integer range.
                Return CInt(Value)
            Finally
                If Closed Then Command.Connection.Close()
            End Try
        End Function

        ''' <summary>
        ''' Writes the added, changed and deleted rows; an added row takes the PatientID the
        ''' database gives it.
        ''' </summary>
        Public Function Update(ByVal Table As Database.PatientsDataTable) As Integer
            Dim Adapter As New SqliteDataAdapter
            ' The trailing SELECT returns the new rowid, and FirstReturnedRecord makes the adapter
            ' write it into the row's PatientID.
            Adapter.InsertCommand = CreateCommand("INSERT INTO Patients (PatientNumber, FirstName, LastName, BirthDate, Street, City, Zip, Notes, PatientCode) VALUES (@PatientNumber, @FirstName, @LastName, @BirthDate, @Street, @City, @Zip, @Notes, @PatientCode); SELECT last_insert_rowid() AS PatientID")
            Adapter.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
            Adapter.UpdateCommand = CreateCommand("UPDATE Patients SET PatientNumber = @PatientNumber, FirstName = @FirstName, LastName = @LastName, BirthDate = @BirthDate, Street = @Street, City = @City, Zip = @Zip, Notes = @Notes, PatientCode = @PatientCode WHERE PatientID = @PatientID")
            Adapter.DeleteCommand = CreateCommand("DELETE FROM Patients WHERE PatientID = @PatientID")
            ' Every command gets a parameter named after each table column, bound by SourceColumn,
            ' so @PatientID and the data fields take their values from the row being written.
            For Each Command As SqliteCommand In New SqliteCommand() {Adapter.InsertCommand, Adapter.UpdateCommand, Adapter.DeleteCommand}
                For Each Column As DataColumn In Table.Columns
                    Command.Parameters.Add(New SqliteParameter With {.ParameterName = "@" & Column.ColumnName, .SourceColumn = Column.ColumnName})
                Next
            Next
            ' Returns the number of rows written. Outside a transaction, each of the three
            ' commands has its own new connection, which the adapter opens as needed.
            Return Adapter.Update(Table)
        End Function

        Private Function Fill(ByVal Command As SqliteCommand) As Database.PatientsDataTable
            ' A new table each call; the rows Fill loads arrive unchanged.
            Dim Table As New Database.PatientsDataTable
            Dim Adapter As New SqliteDataAdapter(Command)
            Adapter.Fill(Table)
            Return Table
        End Function

        ''' <summary>
        ''' A command on the transaction's connection while it lasts, otherwise on a new connection
        ''' that is still closed.
        ''' </summary>
        Private Function CreateCommand(ByVal Text As String) As SqliteCommand
            ' The Connection check keeps a command off a transaction that no longer has a
            ' connection.
            If Transaction IsNot Nothing AndAlso Transaction.Connection IsNot Nothing Then
                Return New SqliteCommand(Text, Transaction.Connection, Transaction)
            End If
            ' Outside a transaction, each call gets a new connection that is still closed; Fill,
            ' Update and GetMaxPatientNumber open it when they need it.
            Return New SqliteCommand(Text, CreateConnection())
        End Function

        Private Shared Function CreateConnection() As SqliteConnection
            Dim Builder As New SqliteConnectionStringBuilder(My.Settings.SelvoliaConnectionString)
            Dim ProgramFolder As String = Path.GetDirectoryName(GetType(PatientsTableAdapter).Assembly.Location)
            ' Backslashes become the platform's separator, so a Windows-style setting also works
            ' elsewhere. Path.Combine keeps a rooted DataSource as it is and resolves a relative
            ' one against the assembly's folder.
            Dim FileName As String = Path.GetFullPath(Path.Combine(ProgramFolder, Builder.DataSource.Replace("\"c, Path.DirectorySeparatorChar)))
            Builder.DataSource = FileName
            Dim Connection As New SqliteConnection(Builder.ToString())
            ' Opening a missing file creates it, and then the Database.sql resource runs as one
            ' command. If that resource is missing, GetManifestResourceStream gives Nothing and
            ' the StreamReader throws.
            If Not File.Exists(FileName) Then
                Directory.CreateDirectory(Path.GetDirectoryName(FileName))
                Connection.Open()
                Using Schema As New StreamReader(GetType(PatientsTableAdapter).Assembly.GetManifestResourceStream("Database.sql")), _
                      Command As New SqliteCommand(Schema.ReadToEnd(), Connection)
                    Command.ExecuteNonQuery()
                End Using
                ' The connection is closed again, so the caller gets a closed connection whether
                ' or not the file was new.
                Connection.Close()
            End If
            Return Connection
        End Function

    End Class

End Namespace
