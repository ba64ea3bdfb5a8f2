Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Core

''' <summary>
''' Answers the page's Patient ID look-ups (PatientDetails.ashx?PatientNo=...): the patient's
''' details from PatientBLL as JSON, or {} for an unknown Patient ID.
''' </summary>
Public Class MRD_PatientDetails
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim details As DataTable = New PatientBLL().GetPatientDetails(context.Request("PatientNo"))
        Dim patient As New Dictionary(Of String, String)
        For Each row As DataRow In details.Rows
            For Each column As DataColumn In details.Columns
                patient(column.ColumnName) = Convert.ToString(row(column))
            Next
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(patient))
    End Sub

End Class
