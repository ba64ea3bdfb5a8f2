''' <summary>
''' The rules and error paths that the page's jobs rest on: the footer entry (AddRow), Save, the
''' address search and the Patient ID look-up.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' The message shared by every gender case below whose relation does not fit the two genders.
    ''' </summary>
    Private Const Mismatch As String = "Patient does not match with the relation & gender"

    ''' <summary>
    ''' A non-empty relativeId only asks for a real relative; a blank one makes AddRow skip the
    ''' look-up, so the whole footer stays blank.
    ''' </summary>
    <Theory>
    <InlineData("", "MT", "Patient ID cannot be blank")>
    <InlineData("relative", "", "Please enter relation")>
    Public Sub AddRow_RefusesABlankFooterField(ByVal relativeId As String, ByVal relation As String, ByVal message As String)
        Dim page As PageSession = PageSession.OpenPatient(AddPatient("Ravi", "Male", 40))

        page.AddRow(If(relativeId = "", "", AddPatient("Lata", "Female", 65)), relation)

        Assert.Equal({message}, page.Errors())
        Assert.Empty(page.Rows())
    End Sub

    ''' <summary>
    ''' Each case is patient gender, relative gender, relation code and expected message, Nothing
    ''' meaning the row is taken: Male, Male, MT is refused, Male, Female, WF taken, and SF alone
    ''' gets the gender-only message.
    ''' </summary>
    <Theory>
    <InlineData("Male", "Male", "MT", Mismatch)>
    <InlineData("Female", "Male", "WF", Mismatch)>
    <InlineData("Male", "Female", "FT", Mismatch)>
    <InlineData("Male", "Female", "UL", Mismatch)>
    <InlineData("Male", "Female", "HB", Mismatch)>
    <InlineData("Female", "Female", "WF", Mismatch)>
    <InlineData("Male", "Male", "HB", Mismatch)>
    <InlineData("Male", "Female", "SF", "Patient does not match with the gender")>
    <InlineData("Male", "Female", "WF", Nothing)>
    <InlineData("Male", "Male", "SF", Nothing)>
    Public Sub AddRow_ChecksTheRelationAgainstTheGenders(ByVal patientGender As String, ByVal relativeGender As String, ByVal relation As String, ByVal message As String)
        Dim relative As String = AddPatient("Relative", relativeGender, 40)
        Dim page As PageSession = PageSession.OpenPatient(AddPatient("Patient", patientGender, 40))

        page.AddRow(relative, relation)

        If message Is Nothing Then
            Assert.Empty(page.Errors())
            Assert.Equal({relative}, page.Rows())
        Else
            Assert.Equal({message}, page.Errors())
            Assert.Empty(page.Rows())
        End If
    End Sub

    ''' <summary>
    ''' Taken needs a thirteen-year gap: for a patient of 20, a FT of 33 is taken but 32 refused,
    ''' like a MT of 32; for a patient of 40, a CD of 27 is taken but 28 refused.
    ''' </summary>
    <Theory>
    <InlineData("FT", 20, 32, False)>
    <InlineData("FT", 20, 33, True)>
    <InlineData("MT", 20, 32, False)>
    <InlineData("CD", 40, 28, False)>
    <InlineData("CD", 40, 27, True)>
    <InlineData("CD", 20, 40, False)>
    Public Sub AddRow_KeepsParentsAndChildrenThirteenYearsApart(ByVal relation As String, ByVal patientYears As Integer, ByVal relativeYears As Integer, ByVal taken As Boolean)
        ' The gender is chosen so that the relation's gender rule passes and only the age rule can
        ' refuse; both patients get the same extra month, so whole years decide.
        Dim relative As String = AddPatient("Relative", If(relation = "MT", "Female", "Male"), relativeYears)
        Dim page As PageSession = PageSession.OpenPatient(AddPatient("Patient", "Male", patientYears))

        page.AddRow(relative, relation)

        If taken Then
            Assert.Equal({relative}, page.Rows())
        Else
            Assert.Equal({"Patient age does not match with the relative age"}, page.Errors())
            Assert.Empty(page.Rows())
        End If
    End Sub

    <Fact>
    Public Sub AddRow_RefusesAPatientAlreadyListed()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim father As String = AddPatient("Suresh", "Male", 70)
        Link(patient, father, "FT")
        Dim page As PageSession = PageSession.OpenPatient(patient)

        ' Adding the already listed father again is refused and leaves his one row in place.
        page.AddRow(father, "FT")

        Assert.Equal({"Patient already added"}, page.Errors())
        Assert.Equal({father}, page.Rows())
    End Sub

    <Fact>
    Public Sub Save_RefusesABlankPatientId()
        Dim page As PageSession = PageSession.Open()

        page.PostBack("btSave")

        Assert.Equal({"Patient ID cannot be blank"}, page.Errors())
    End Sub

    <Fact>
    Public Sub Save_RefusesWhenThereIsNothingToSave()
        ' The patient has no stored links and nothing was added, so the grid is empty.
        Dim page As PageSession = PageSession.OpenPatient(AddPatient("Ravi", "Male", 40))

        page.PostBack("btSave")

        Assert.Equal({"Select patients for linking."}, page.Errors())
    End Sub

    <Fact>
    Public Sub Save_NamesEveryRowWithoutARelationInOneMessage_AndStoresNothing()
        Dim address As String = "Search " & Guid.NewGuid().ToString()
        Dim patient As String = AddPatient("Ravi", "Male", 40, address)
        AddPatient("Asha", "Female", 38, address)
        AddPatient("Bina", "Female", 36, address)
        Dim page As PageSession = PageSession.OpenPatient(patient)
        page.Submit("btnSearch")
        page.TickAll()
        page.PostBack("btnOK")

        page.PostBack("btSave")

        ' Both relatives came from the search without a relation, and one message names them all.
        Dim message As String = Assert.Single(page.Errors())
        Assert.StartsWith("Enter relation for patient(s) ", message)
        ' The prefix is 30 characters long, and the names follow it joined by commas in no
        ' promised order, so they are sorted before comparing.
        Assert.Equal({"Asha", "Bina"}, message.Substring(30).Split(","c).OrderBy(Function(n) n))
        Assert.Empty(Links(patient))
    End Sub

    <Fact>
    Public Sub Save_RefusesARowWhoseRelationDoesNotFitItsGender_AndStoresNothing()
        Dim address As String = "Search " & Guid.NewGuid().ToString()
        Dim patient As String = AddPatient("Ravi", "Male", 40, address)
        AddPatient("Asha", "Female", 70, address)
        Dim page As PageSession = PageSession.OpenPatient(patient)
        page.Submit("btnSearch")
        page.TickAll()
        page.PostBack("btnOK")
        ' Asha's combo is the only field ending in $cmbRelation, so the indexer finds it; FT does
        ' not fit her Female gender.
        page("$cmbRelation") = "FT"

        page.PostBack("btSave")

        Assert.Equal({"Asha does not match with the relation & gender"}, page.Errors())
        Assert.Empty(Links(patient))
    End Sub

    <Fact>
    Public Sub AddressSearch_WithNoOtherPatientThere_SaysSo()
        ' AddPatient's default address, Street plus the new ID, belongs to no one else, so the
        ' search finds nobody.
        Dim page As PageSession = PageSession.OpenPatient(AddPatient("Ravi", "Male", 40))

        page.Submit("btnSearch")

        Assert.Equal({"Matching list not found"}, page.Errors())
        Assert.Empty(page.Rows(repeater:="rptPatientSearch"))
    End Sub

    <Fact>
    Public Sub LookUp_AnswersAKnownPatientsDetails_AndNothingForAnUnknownOne()
        Dim patient As String = AddPatient("Ravi", "Male", 40)

        Dim details As Dictionary(Of String, String) = PageSession.LookUp(patient)

        Assert.Equal("Ravi", details("PatientName"))
        Assert.Equal("Male", details("Gender"))
        ' AddPatient puts the birth date years and one month back, so Age reads 40Y 1M, YearAge
        ' keeps the whole years and AgeGender joins Age and gender with a slash.
        Assert.Equal("40Y 1M", details("Age"))
        Assert.Equal("40", details("YearAge"))
        Assert.Equal("40Y 1M / Male", details("AgeGender"))
        ' Every ID from AddPatient starts with T, so replacing its first two characters with NO
        ' gives an unknown one, whose look-up is the empty object {}.
        Assert.Empty(PageSession.LookUp("NO" & patient.Substring(2)))
    End Sub

End Class
