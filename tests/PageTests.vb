''' <summary>
''' The page's jobs, each through the page as the site serves it.
''' </summary>
Public Class PageTests

    ''' <summary>Opens the page with the patient's details in the header, as the look-up fills them, and loads the grid.</summary>
    Friend Shared Function OpenPatient(ByVal patientNo As String, ByVal age As String, ByVal gender As String, ByVal address As String) As PageSession
        Dim page As PageSession = PageSession.Open()
        page("txtPatientID") = patientNo
        page("txtAge") = age
        page("txtGender") = gender
        page("txtAddress") = address
        page("hidAddress1") = address
        page.PostBack("btnFillRptr")
        Return page
    End Function

    <Fact>
    Public Sub OpenPage_ShowsEmptyGridWithFooterRow()
        Dim page As PageSession = PageSession.Open()

        Assert.Empty(page.Rows())
        Assert.Equal("", page("$txtfooterPatId"))
        Assert.Contains("<option value=""FT"">Father</option>", page.Html)
    End Sub

    <Fact>
    Public Sub PickPatient_LoadsStoredRelatives()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim father As String = AddPatient("Suresh", "Male", 70)
        Link(patient, father, "FT")

        Dim page As PageSession = OpenPatient(patient, "40Y 1M", "Male", "Street " & patient)

        Assert.Equal({father}, page.Rows())
        Assert.Equal({"Father"}, page.Rows("$hidRelation"))
        Assert.Equal({"02/01/2024"}, page.Rows("$hidEntryDate"))
        Assert.DoesNotMatch("id=""btnSearch""[^>]*disabled", page.Html)
    End Sub

End Class
