Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class MRDPatientLinkingBLL

        ''' <summary>
        ''' The patient's stored relatives, one row each, with the patient columns and Relation,
        ''' RelationCode, EntryDate (dd/MM/yyyy) and IsComboVisible ("False").
        ''' </summary>
        Public Function LoadRelationPatients(ByVal patientNo As String) As DataTable
            Return CASData.Fill("SELECT d.*, r.relation_name AS ""Relation"", l.relation_code AS ""RelationCode"", " &
                                "to_char(l.entry_date, 'DD/MM/YYYY') AS ""EntryDate"", 'False' AS ""IsComboVisible"" " &
                                "FROM patient_linking l JOIN patient_details d ON d.""PatientNo"" = l.relative_patient_no " &
                                "JOIN relation r ON r.relation_code = l.relation_code " &
                                "WHERE l.patient_no = @PatientNo ORDER BY l.entry_date, l.relative_patient_no",
                                New NpgsqlParameter("PatientNo", If(patientNo, "")))
        End Function

        ''' <summary>
        ''' The other patients who live at the address.
        ''' </summary>
        Public Function LoadSearch(ByVal patientNo As String, ByVal address As String) As DataTable
            Return CASData.Fill("SELECT * FROM patient_details WHERE ""Address"" = @Address AND ""PatientNo"" <> @PatientNo ORDER BY ""PatientNo""",
                                New NpgsqlParameter("Address", If(address, "")), New NpgsqlParameter("PatientNo", If(patientNo, "")))
        End Function

        ''' <summary>
        ''' In one transaction the patient's links become the relatives of the list that are not
        ''' removed; any other relative is no longer linked. A link without an entry date is
        ''' entered today. True when committed.
        ''' </summary>
        Public Function Save(ByVal patientNo As String, ByVal links As List(Of MRDPatientLInkingDTO)) As Boolean
            Using con As NpgsqlConnection = CASData.Connect(), tran As NpgsqlTransaction = con.BeginTransaction()
                Using cmd As New NpgsqlCommand("DELETE FROM patient_linking WHERE patient_no = @PatientNo", con, tran)
                    cmd.Parameters.AddWithValue("PatientNo", patientNo)
                    cmd.ExecuteNonQuery()
                End Using
                For Each link As MRDPatientLInkingDTO In links.Where(Function(l) Not l.IsRemoved)
                    Using cmd As New NpgsqlCommand("INSERT INTO patient_linking (patient_no, relative_patient_no, relation_code, data_from, entry_date, edit_date) " &
                                                   "VALUES (@PatientNo, @RelativePatNo, @Relation, @DataFrom, @EntryDate, @EditDate)", con, tran)
                        cmd.Parameters.AddWithValue("PatientNo", patientNo)
                        cmd.Parameters.AddWithValue("RelativePatNo", link.RelativePatNo)
                        cmd.Parameters.AddWithValue("Relation", link.Relation)
                        cmd.Parameters.AddWithValue("DataFrom", link.DataFrom)
                        cmd.Parameters.AddWithValue("EntryDate", If(link.EntryDate = Nothing, Date.Today, link.EntryDate.Date))
                        cmd.Parameters.AddWithValue("EditDate", link.EditDate)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tran.Commit()
            End Using
            Return True
        End Function

    End Class

End Namespace
