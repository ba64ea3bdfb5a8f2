Imports Npgsql

''' <summary>
''' The database that the site uses (web.config's "CAS" connection string): each test seeds its
''' own patients here, as the wider hospital system would, and reads the stored links back.
''' </summary>
Public Module Records
    Private ReadOnly ConnectionString As String = ReadConnectionString()

    Private Function ReadConnectionString() As String
        Dim folder As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.File.Exists(IO.Path.Combine(folder.FullName, "src", "web.config"))
            folder = folder.Parent
        End While
        Return XDocument.Load(IO.Path.Combine(folder.FullName, "src", "web.config")).Descendants("add").First(Function(a) a.@name = "CAS").@connectionString
    End Function

    ''' <summary>Adds a patient of whole years and one month; returns the new Patient ID.</summary>
    Public Function AddPatient(ByVal name As String, ByVal gender As String, ByVal years As Integer, Optional ByVal address As String = Nothing) As String
        Dim id As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 9)
        Execute("INSERT INTO patient VALUES (@p0, @p1, @p2, @p3, @p4, '9800000000')",
                id, name, gender, Date.Today.AddYears(-years).AddMonths(-1), If(address, "Street " & id))
        Return id
    End Function

    Public Sub Link(ByVal patientNo As String, ByVal relativeNo As String, ByVal relationCode As String)
        Execute("INSERT INTO patient_linking VALUES (@p0, @p1, @p2, 'M', @p3, now())", patientNo, relativeNo, relationCode, New Date(2024, 1, 2))
    End Sub

    ''' <summary>The patient's stored links as "relative:code", ordered by relative.</summary>
    Public Function Links(ByVal patientNo As String) As List(Of String)
        Dim result As New List(Of String)
        Using con As New NpgsqlConnection(ConnectionString), cmd As New NpgsqlCommand("SELECT relative_patient_no || ':' || relation_code FROM patient_linking WHERE patient_no = @p0 ORDER BY 1", con)
            cmd.Parameters.AddWithValue("p0", patientNo)
            con.Open()
            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    result.Add(reader.GetString(0))
                End While
            End Using
        End Using
        Return result
    End Function

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        Using con As New NpgsqlConnection(ConnectionString), cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
