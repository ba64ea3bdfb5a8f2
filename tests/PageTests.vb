''' <summary>
''' The page's jobs, one test each, through the page as the site serves it.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' A fresh page has no patient, so the grid has no rows, the footer's Patient ID is blank, and
    ''' the relation options are already rendered with FT shown as Father.
    ''' </summary>
    <Fact>
    Public Sub OpenPage_ShowsEmptyGridWithFooterRow()
        Dim page As PageSession = PageSession.Open()

        Assert.Empty(page.Rows())
        Assert.Equal("", page("$txtfooterPatId"))
        Assert.Contains("<option value=""FT"">Father</option>", page.Html)
    End Sub

    <Fact>
    Public Sub PickPatient_LoadsStoredRelativesAndEnablesAddressSearch()
        ' Link enters each link on 2 January 2024, and LoadRelationPatients formats that as
        ' dd/MM/yyyy, which is why the grid reads 02/01/2024 here and in the later tests.
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        ' The apostrophe and ampersand check that names and addresses are HTML-encoded in the
        ' cells' titles, as &#39; and &amp;.
        Dim father As String = AddPatient("Suresh D'Souza", "Male", 70, "Flat 2 & 3, Lake Road")
        Link(patient, father, "FT")

        Dim page As PageSession = PageSession.OpenPatient(patient)

        Assert.Equal({father}, page.Rows())
        Assert.Equal({"Father"}, page.Rows("$hidRelation"))
        Assert.Contains("<td title='Suresh D&#39;Souza' >", page.Html)
        Assert.Contains("<td title='Flat 2 &amp; 3, Lake Road'>", page.Html)
        Assert.Equal({"02/01/2024"}, page.Rows("$hidEntryDate"))
        ' With a patient and an address loaded, the search button must no longer carry a disabled
        ' attribute.
        Assert.DoesNotMatch("id=""btnSearch""[^>]*disabled", page.Html)
    End Sub

    <Fact>
    Public Sub AddressSearch_ListsTheOtherPatientsAtTheAddress()
        ' A unique address keeps other tests' patients out of the search; LoadSearch leaves out
        ' the patient himself, and Elsewhere gets its own default address.
        Dim address As String = "Search " & Guid.NewGuid().ToString()
        Dim patient As String = AddPatient("Ravi", "Male", 40, address)
        Dim neighbour As String = AddPatient("Lata D'Souza", "Female", 38, address)
        AddPatient("Elsewhere", "Female", 38)

        Dim page As PageSession = PageSession.OpenPatient(patient)
        page.Submit("btnSearch")

        Assert.Equal({neighbour}, page.Rows(repeater:="rptPatientSearch"))
        Assert.Contains("<td title='Lata D&#39;Souza'>", page.Html)
        Assert.Contains("$('#divSearch').show();", page.Html)
    End Sub

    ''' <summary>
    ''' The father is both stored and found at the address, so OK must skip him; only the neighbour
    ''' arrives without a relation and so needs a combo.
    ''' </summary>
    <Fact>
    Public Sub SearchOK_AddsTickedPatientsWithRelationCombo_SkipsListedOnes()
        Dim address As String = "Search " & Guid.NewGuid().ToString()
        Dim patient As String = AddPatient("Ravi", "Male", 40, address)
        Dim father As String = AddPatient("Suresh", "Male", 70, address)
        Dim neighbour As String = AddPatient("Lata", "Female", 38, address)
        Link(patient, father, "FT")
        Dim page As PageSession = PageSession.OpenPatient(patient)
        page.Submit("btnSearch")

        page.TickAll()
        page.PostBack("btnOK")

        Assert.Equal({father, neighbour}, page.Rows())
        Assert.Equal({"FT", ""}, page.Rows("$hidRelationCode"))
        ' Stored rows come with IsComboVisible False, so exactly one relation combo, the
        ' neighbour's, is rendered.
        Assert.Single(Text.RegularExpressions.Regex.Matches(page.Html, "<select name=""rptPatientLinking\$ctl\d+\$cmbRelation"""))
    End Sub

    <Fact>
    Public Sub AddRow_AddsTheFooterPatientToTheGrid()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim mother As String = AddPatient("Lata", "Female", 65)
        Dim page As PageSession = PageSession.OpenPatient(patient)

        page.AddRow(mother, "MT")

        Assert.Empty(page.Errors())
        Assert.Equal({mother}, page.Rows())
        Assert.Equal({"Mother"}, page.Rows("$hidRelation"))
        ' A successful Add clears the footer for the next entry.
        Assert.Equal("", page("$txtfooterPatId"))
    End Sub

    ''' <summary>
    ''' Editing fills the footer from the row; Add then changes that row rather than appending one,
    ''' and the row keeps its stored entry date.
    ''' </summary>
    <Fact>
    Public Sub EditRow_ThenAddRow_ChangesTheRowInPlace()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim relative As String = AddPatient("Lata", "Female", 65)
        Link(patient, relative, "DR")
        Dim page As PageSession = PageSession.OpenPatient(patient)

        page.ClickImage("imgEdit")
        Assert.Equal(relative, page("$txtfooterPatId"))
        Assert.Equal("DR", page("$cmbfooterRelation"))
        page("$cmbfooterRelation") = "MT"
        page.ClickImage("imgAdd")

        Assert.Equal({relative}, page.Rows())
        Assert.Equal({"Mother"}, page.Rows("$hidRelation"))
        Assert.Equal({"02/01/2024"}, page.Rows("$hidEntryDate"))
    End Sub

    <Fact>
    Public Sub DeleteRow_TakesTheRowOutOfTheGrid_AndSaveUnlinksEveryDeletedRow()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim father As String = AddPatient("Suresh", "Male", 70)
        Dim donor As String = AddPatient("Anil", "Male", 30)
        Link(patient, father, "FT")
        Link(patient, donor, "DR")
        Dim page As PageSession = PageSession.OpenPatient(patient)

        ' Both links share one entry date, so LoadRelationPatients orders them by the random
        ' relative IDs; IndexOf finds the father's row instead of assuming it is first.
        page.ClickImage("imgDelete", page.Rows().IndexOf(father))

        Assert.Equal({donor}, page.Rows())
        page.ClickImage("imgDelete")
        Assert.Empty(page.Rows())
        ' Save deletes every stored link before inserting the grid's remaining rows, so an emptied
        ' grid leaves the patient unlinked.
        page.PostBack("btSave")
        Assert.Contains("ShowSuccess();", page.Html)
        Assert.Empty(Links(patient))
    End Sub

    <Fact>
    Public Sub Save_StoresTheGridsLinks_SoReopeningShowsThem()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Dim father As String = AddPatient("Suresh", "Male", 70)
        Dim donor As String = AddPatient("Anil", "Male", 30)
        Dim mother As String = AddPatient("Lata", "Female", 65)
        Link(patient, father, "FT")
        Link(patient, donor, "DR")
        Dim page As PageSession = PageSession.OpenPatient(patient)
        page.ClickImage("imgDelete", page.Rows().IndexOf(donor))
        page.AddRow(mother, "MT")

        page.PostBack("btSave")

        Assert.Contains("ShowSuccess();", page.Html)
        ' Both sides are sorted ordinally here because Links orders by the database's collation,
        ' which need not match ordinal string order.
        Assert.Equal({father & ":FT", mother & ":MT"}.OrderBy(Function(l) l, StringComparer.Ordinal), Links(patient).OrderBy(Function(l) l, StringComparer.Ordinal))
        Dim reopened As PageSession = PageSession.OpenPatient(patient)
        Assert.Equal({father, mother}, reopened.Rows())
        ' The father's 2024 link sorts before the mother's, which is entered today, by the entry
        ' date order of LoadRelationPatients.
        Assert.Equal({"02/01/2024", Date.Today.ToString("dd/MM/yyyy")}, reopened.Rows("$hidEntryDate"))
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheHeaderAndTheGrid()
        Dim patient As String = AddPatient("Ravi", "Male", 40)
        Link(patient, AddPatient("Suresh", "Male", 70), "FT")
        Dim page As PageSession = PageSession.OpenPatient(patient)

        page.PostBack("btnClear")

        Assert.Equal("", page("txtPatientName"))
        Assert.Equal("", page("txtAge"))
        Assert.Empty(page.Rows())
    End Sub

    <Fact>
    Public Sub CloseAndAltS_AreHandledByThePageScript()
        Dim html As String = PageSession.Open().Html

        ' The handlers live only in the page's script, so the test checks the rendered script; key
        ' code 83 is S, pressed with Alt.
        Assert.Matches("e\.target\.id == 'btClose'\) \{[^}]*window\.close\(\)", html)
        Assert.Matches("e\.altKey && e\.which == 83\) \{[^}]*\$\('#btSave'\)\.click\(\)", html)
    End Sub

End Class
