Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    Public Class PatientBLL

        ''' <summary>
        ''' The patient's details (PatientNo, PatientName, Gender, Age, YearAge, AgeGender, Address,
        ''' Mobile): one row, or none for an unknown number.
        ''' </summary>
        Public Function GetPatientDetails(ByVal patientNo As String) As DataTable
            Return CASData.Fill("SELECT * FROM patient_details WHERE ""PatientNo"" = @PatientNo",
                                New NpgsqlParameter("PatientNo", If(patientNo, "")))
        End Function

    End Class

End Namespace
