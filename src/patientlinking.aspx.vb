' Links one main patient, whose details sit in the top fields such as txtPatientID, txtGender and
' txtAge, to a list of relative patients shown in rptPatientLinking, whose footer row serves as
' the entry form. The list is not held in a server-side table between requests: each handler
' rebuilds a DataTable from the hidden fields of the repeater items, changes it, and rebinds it.
' Add, edit and delete arrive through rptPatientLinking_ItemCommand, checked search results are
' merged by btnOK_ServerClick, and btSave_Click validates and then calls SavePatientLinking, which
' hands one DTO per item to MRDPatientLinkingBLL.Save. Rows removed from a loaded list stay in the
' table flagged IsRemoved "Y" and are only hidden, so that save can send them. ViewState("Added")
' and hdnMode carry add and edit state from one step to the next.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI.WebControls


Partial Public Class MRD_PatientLinking
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Shared helper for this page's handlers: SavePatientLinking uses it to convert dates, and
    ''' other handlers use it to register the scripts that show or hide the overlay.
    ''' </summary>
    Dim _genfun As New GenFunction()
    ''' <summary>
    ''' Binds the empty list only on the first request. On postbacks the repeater restores its items
    ''' from view state, and the handlers read the list back from those items' hidden fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' Without this guard, each postback would bind an empty table and wipe the linked rows
        ' before the event handlers could read them.
        If Not IsPostBack Then
            InitializeRepeater()
        End If

    End Sub

    ''' <summary>
    ''' Binds a table with no rows, so only the header and footer render and the footer entry form
    ''' is ready for the first add. The column defaults apply to rows created from this table; it
    ''' starts with none.
    ''' </summary>
    Public Sub InitializeRepeater()
        Dim dtPatients As DataTable
        dtPatients = New DataTable


        dtPatients.Columns.Add("SLno")
        dtPatients.Columns.Add("PatientNo")
        dtPatients.Columns.Add("PatientName")
        dtPatients.Columns.Add("Gender")
        dtPatients.Columns.Add("Age")
        dtPatients.Columns.Add("Address")
        dtPatients.Columns.Add("Mobile")
        dtPatients.Columns.Add("Relation")
        dtPatients.Columns.Add("RelationCode")
        dtPatients.Columns.Add("EntryDate")
        ' DefaultValue is chained onto the column returned by Add, so each new row starts with the
        ' relation shown as text ("False") and not flagged as removed ("N").
        dtPatients.Columns.Add("IsComboVisible").DefaultValue = "False"
        dtPatients.Columns.Add("IsRemoved").DefaultValue = "N"

        rptPatientLinking.DataSource = dtPatients
        rptPatientLinking.DataBind()

    End Sub

    ''' <summary>
    ''' Dispatches the AddRow, EditRow and DeleteRow commands. Each call builds a fresh schema.
    ''' AddRow and DeleteRow copy every current item into it and rebind the repeater. EditRow only
    ''' copies one item into the footer fields. btSave_Click also calls this handler directly with a
    ''' constructed event, to commit a pending footer entry before saving.
    ''' </summary>
    Protected Sub rptPatientLinking_ItemCommand(source As Object, e As RepeaterCommandEventArgs) _
                                 Handles rptPatientLinking.ItemCommand

        Dim dtPatients As DataTable
        dtPatients = New DataTable


        Dim drPatient As DataRow
        Dim intSLno As Integer = 0
        Dim intIndex As Integer = 0

        ' This schema carries YearAge and AgeGender beyond the ones in InitializeRepeater, because
        ' rebuilt rows copy those hidden fields back into the table.
        dtPatients.Columns.Add("SLno")
        dtPatients.Columns.Add("PatientNo")
        dtPatients.Columns.Add("PatientName")
        dtPatients.Columns.Add("Gender")
        dtPatients.Columns.Add("Age")
        dtPatients.Columns.Add("YearAge")
        dtPatients.Columns.Add("Address")
        dtPatients.Columns.Add("Mobile")
        dtPatients.Columns.Add("Relation")
        dtPatients.Columns.Add("RelationCode")
        dtPatients.Columns.Add("EntryDate")
        dtPatients.Columns.Add("IsComboVisible")
        dtPatients.Columns.Add("AgeGender")
        dtPatients.Columns.Add("IsRemoved")

        Select Case e.CommandName

            ' AddRow checks the footer input first: it must be non-blank, match the gender rules
            ' and match the age rules. Only then does it rebuild the list and either append the
            ' footer entry or, in edit mode, update the matching row.
            Case "AddRow"
                Dim i As Integer
                ' Reset before any check so that every early Exit Sub leaves the flag other than
                ' "Y"; btSave_Click reads the flag to decide whether to go on and save.
                Me.ViewState("Added") = ""
                ' The last entry in the repeater's Controls collection is the footer item.
                ' FindControl called on its first child searches that child's naming container,
                ' which is the footer item, so the footer controls are found by their template
                ' IDs.
                Dim c As Control = rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0)
                If (CType(c.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value = "") Then
                    RunScript("ShowError('Warning','Patient ID cannot be blank');", False)
                    CType(c.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                    Exit Sub
                ElseIf (CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value = "") Then
                    RunScript("ShowError('Warning','Please enter relation');", False)
                    CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Focus()
                    Exit Sub
                End If

                ' Relation codes are short codes such as FT, MT, WF, HB, CD and SF. The text
                ' mapping further down shows what each one means.
                Dim searchRelation As String
                searchRelation = CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value

                'If the selected patient gender is male then should not select MT,WF,SR,AT in the relation
                If CType(c.FindControl("hidfooterGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Male" _
                                                                    AndAlso (searchRelation = "MT" Or searchRelation = "WF" Or searchRelation = "SR" Or searchRelation = "AT") Then

                    ' Because the checks are chained with ElseIf, only the first gender branch
                    ' that matches is evaluated. A male relative with a forbidden code stops here.
                    RunScript("ShowError('Warning','Patient does not match with the relation & gender');", False)
                    CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Focus()
                    Exit Sub
                ElseIf CType(c.FindControl("hidfooterGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Female" _
                                                                    AndAlso (searchRelation = "FT" Or searchRelation = "UL" Or searchRelation = "HB" Or searchRelation = "BR") Then
                    ' Female relatives are refused for the codes FT, UL, HB and BR.
                    RunScript("ShowError('Warning','Patient does not match with the relation & gender');", False)
                    CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Focus()
                    Exit Sub
                ElseIf CType(c.FindControl("hidfooterGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = txtGender.Value Then
                    If (searchRelation = "HB" Or searchRelation = "WF") Then
                        RunScript("ShowError('Warning','Patient does not match with the relation & gender');", False)
                        CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Focus()
                        Exit Sub
                    End If
                ElseIf searchRelation = "SF" Then
                    ' Reached only when the genders differ, or when a relative's gender is neither
                    ' "Male" nor "Female". For example, a female relative of a male patient with
                    ' code SF passes the first three tests and is refused here, while a
                    ' same-gender SF relative takes the previous branch and passes.
                    RunScript("ShowError('Warning','Patient does not match with the gender');", False)
                    CType(c.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Focus()
                    Exit Sub
                End If

                ' The age rules run only when both the relative's whole-year age and the main
                ' patient's age text are present. Either one being blank skips them entirely.
                If (CType(c.FindControl("hidfooterAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "") _
                                    And (txtAge.Value <> "") Then

                    Dim searchAge As Integer
                    Dim patientAge As String
                    Dim ageDifference As Integer
                    ' The hidden value is converted implicitly to Integer, so it must hold a plain
                    ' number of years.
                    searchAge = CType(c.FindControl("hidfooterAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The main patient's age text is cut at the first space and then before its
                    ' last "Y". For example, "34Y 5M" becomes "34Y" and then "34". The first part
                    ' must therefore contain a Y.
                    patientAge = txtAge.Value.Split(" ")(0)
                    patientAge = patientAge.Substring(0, patientAge.LastIndexOf("Y"))

                    ' For a parent, the difference is parent minus patient; for a child, it is
                    ' patient minus child. For any other code it stays 0, and the checks below do
                    ' not use it.
                    If (searchRelation = "FT" Or searchRelation = "MT") Then
                        ageDifference = searchAge - patientAge

                    ElseIf (searchRelation = "CD") Then
                        ageDifference = patientAge - searchAge

                    End If

                    ' A parent must be older and at least 13 years older. For example, with the
                    ' patient at 20, a father of 30 gives a difference of 10 and is refused, while
                    ' a father of 35 gives 15 and passes.
                    If ((searchAge < patientAge Or ageDifference < 13) And (searchRelation = "FT" Or searchRelation = "MT")) Then
                        RunScript("ShowError('Warning','Patient age does not match with the relative age');", False)
                        CType(c.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    ElseIf searchRelation = "CD" And ((searchAge > patientAge) Or (ageDifference < 13)) Then
                        RunScript("ShowError('Warning','Patient age does not match with the relative age');", False)
                        CType(c.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                End If

                c = Nothing

                ' The repeater items are the only copy of the list across postbacks, so the table
                ' is refilled from them in item order. SLno is renumbered 1..n each time, so
                ' numbers shift after rows are dropped.
                With rptPatientLinking
                    dtPatients.Clear()
                    ' Hidden removed items are copied too, so their IsRemoved "Y" survives the
                    ' rebind and still reaches the save.
                    For i = 0 To rptPatientLinking.Items.Count - 1
                        'Fill the datatable with existing Repeter Items
                        drPatient = dtPatients.NewRow
                        intSLno = intSLno + 1
                        drPatient("SLno") = intSLno
                        drPatient("PatientNo") = CType(.Items(i).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("PatientName") = CType(.Items(i).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("Gender") = CType(.Items(i).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("Age") = CType(.Items(i).FindControl("hidAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("Address") = CType(.Items(i).FindControl("hidAddress"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("Mobile") = CType(.Items(i).FindControl("hidMobile"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("Relation") = CType(.Items(i).FindControl("hidRelation"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("RelationCode") = CType(.Items(i).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("EntryDate") = CType(.Items(i).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        ' Rows merged from a search show a relation select. When it is visible,
                        ' its chosen code replaces the hidden code and the Relation text comes
                        ' from the fixed map below. A code that is not in the map keeps the text
                        ' read from hidRelation.
                        If CType(.Items(i).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible = True Then
                            drPatient("RelationCode") = CType(.Items(i).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value
                            If drPatient("RelationCode") = "FT" Then
                                drPatient("Relation") = "Father"

                            ElseIf drPatient("RelationCode") = "MT" Then
                                drPatient("Relation") = "Mother"

                            ElseIf drPatient("RelationCode") = "WF" Then
                                drPatient("Relation") = "Wife"

                            ElseIf drPatient("RelationCode") = "CD" Then
                                drPatient("Relation") = "Child"

                            ElseIf drPatient("RelationCode") = "UL" Then
                                drPatient("Relation") = "Uncle"

                            ElseIf drPatient("RelationCode") = "SF" Then
                                drPatient("Relation") = "Self"

                            ElseIf drPatient("RelationCode") = "HB" Then
                                drPatient("Relation") = "Husband"

                            ElseIf drPatient("RelationCode") = "DR" Then
                                drPatient("Relation") = "Donor"

                            ElseIf drPatient("RelationCode") = "SG" Then
                                drPatient("Relation") = "Surrogate"

                            End If
                        End If

                        drPatient("YearAge") = CType(.Items(i).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        ' Every rebuilt row is set to show its relation as text, so a relation
                        ' picked in an item's select becomes fixed once the row is re-bound.
                        drPatient("IsComboVisible") = "False"

                        drPatient("AgeGender") = CType(.Items(i).FindControl("hidAgeGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        drPatient("IsRemoved") = CType(.Items(i).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                        dtPatients.Rows.Add(drPatient)
                    Next
                End With

                'Add the footer records to the avilable datatamble

                Dim c1 As Control = rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0)
                Dim sAction As String = ""
                ' A new detached row is used for a fresh add. In edit mode it is replaced by the
                ' existing row that has the same patient number.
                drPatient = dtPatients.NewRow

                'Add the last row empty records
                'If modified then update the record
                If dtPatients.Select("PatientNo='" + FilterLiteral(CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value) + "'").Count <> 0 And hdnMode.Value = "E" Then
                    ' This is edit mode: the footer ID matches a row and EditRow set hdnMode to
                    ' "E", so that row is updated in place. Clearing the mode makes the next add
                    ' with an existing ID count as a duplicate again. FilterLiteral doubles any
                    ' quote so the ID cannot break the Select expression.
                    hdnMode.Value = ""

                    ' Duplicates are refused on add, so at most one row should match;
                    ' FirstOrDefault takes it.
                    drPatient = dtPatients.Select("PatientNo='" + FilterLiteral(CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value) + "'").FirstOrDefault

                    sAction = "E"
                ElseIf dtPatients.Select("PatientNo='" + FilterLiteral(CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value) + "'").Count <> 0 Then
                    ' Outside edit mode an existing patient number is a duplicate. The Added flag
                    ' stays "", so btSave_Click will not save.
                    RunScript("ShowError('Warning','Patient already added');", False)
                    CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                    Exit Sub

                End If
                ' The footer values are written into either the new row or the existing row being
                ' edited.
                drPatient("PatientNo") = CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value
                drPatient("PatientName") = CType(c1.FindControl("txtfooterpatname"), System.Web.UI.HtmlControls.HtmlInputText).Value
                drPatient("Gender") = CType(c1.FindControl("hidfooterGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                drPatient("Age") = CType(c1.FindControl("hidfooterAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                drPatient("Address") = CType(c1.FindControl("txtfooterAddress"), System.Web.UI.HtmlControls.HtmlInputText).Value
                drPatient("Mobile") = CType(c1.FindControl("txtfooterMobile"), System.Web.UI.HtmlControls.HtmlInputText).Value

                ' Same code-to-text map as in the rebuild loop, applied to the footer's chosen
                ' relation.
                drPatient("RelationCode") = CType(c1.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value
                If drPatient("RelationCode") = "FT" Then
                    drPatient("Relation") = "Father"

                ElseIf drPatient("RelationCode") = "MT" Then
                    drPatient("Relation") = "Mother"

                ElseIf drPatient("RelationCode") = "WF" Then
                    drPatient("Relation") = "Wife"

                ElseIf drPatient("RelationCode") = "CD" Then
                    drPatient("Relation") = "Child"

                ElseIf drPatient("RelationCode") = "UL" Then
                    drPatient("Relation") = "Uncle"

                ElseIf drPatient("RelationCode") = "SF" Then
                    drPatient("Relation") = "Self"

                ElseIf drPatient("RelationCode") = "HB" Then
                    drPatient("Relation") = "Husband"

                ElseIf drPatient("RelationCode") = "DR" Then
                    drPatient("Relation") = "Donor"

                ElseIf drPatient("RelationCode") = "SG" Then
                    drPatient("Relation") = "Surrogate"

                End If

                ' YearAge takes the same whole-year value as Age, which later edits and age checks
                ' read back through hidYearAge.
                drPatient("YearAge") = CType(c1.FindControl("hidfooterAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                ' In edit mode the row already belongs to the table, so it is not added again. A
                ' blank patient number is never appended.
                If drPatient("PatientNo") <> "" And sAction <> "E" Then
                    dtPatients.Rows.Add(drPatient)

                End If
                ' These fields are set after Rows.Add, but drPatient refers to the same row
                ' object, so the values still land in the table row.
                drPatient("EntryDate") = CType(c1.FindControl("hidFooterEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                drPatient("IsComboVisible") = "False"

                ' AgeGender takes the footer's display text, while Age and YearAge above take the
                ' hidden whole-year value.
                drPatient("AgeGender") = CType(c1.FindControl("txtfooterAge"), System.Web.UI.HtmlControls.HtmlInputText).Value
                drPatient("IsRemoved") = "N"

                c1 = Nothing

                ' Rebinding recreates all items and the footer, and ItemDataBound hides the rows
                ' flagged as removed.
                rptPatientLinking.DataSource = dtPatients
                rptPatientLinking.DataBind()

                ' Set only after every check has passed and the row has been committed, which lets
                ' btSave_Click know the pending entry was accepted.
                ViewState("Added") = "Y"
                rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0).FindControl("txtfooterPatId").Focus()
                ' Disables the add image on the client by its generated client ID. The other
                ' handlers that rebind the list do the same.
                RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", False)

            ' EditRow finds the item whose patient number equals CommandArgument, copies it into
            ' the footer controls and sets hdnMode to "E", so the next AddRow updates that row
            ' instead of refusing it as a duplicate. The list itself is not rebound here.
            Case "EditRow"
                hdnMode.Value = "E"
                Dim intcounter As Integer
                With rptPatientLinking
                    dtPatients.Clear()
                    ' The footer patient ID is disabled on the client so the key of the row being
                    ' edited stays fixed.
                    RunScript("$('#rptPatientLinking_txtfooterPatId').attr('disabled', true);", False)


                    For intcounter = 0 To rptPatientLinking.Items.Count - 1
                        If e.CommandArgument = CType(.Items(intcounter).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            Dim c2 As Control = rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0)
                            'For checking the search id is already present in the footer row

                            If dtPatients.Select("PatientNo='" + FilterLiteral(CType(c2.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value) + "'").Count = 0 Then

                                CType(c2.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(c2.FindControl("txtfooterpatname"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                                ' The display age text goes to the visible footer age box, while
                                ' the whole-year age goes to the hidden footer age. AddRow's age
                                ' rules and YearAge read the hidden one.
                                CType(c2.FindControl("txtfooterAge"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidAgeGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(c2.FindControl("hidFooterAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                                CType(c2.FindControl("txtfooterAddress"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidAddress"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(c2.FindControl("txtfooterMobile"), System.Web.UI.HtmlControls.HtmlInputText).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidMobile"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                CType(c2.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                                CType(c2.FindControl("hidFooterEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(.Items(intcounter).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                                ' A relation chosen in the item's select but not yet committed
                                ' wins over the stored hidden code.
                                If CType(rptPatientLinking.Items(intcounter).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible = True Then
                                    CType(c2.FindControl("cmbfooterRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value = CType(rptPatientLinking.Items(intcounter).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value
                                End If
                                ' The gender is copied as well, so AddRow applies its gender rules
                                ' to the edited row.
                                CType(c2.FindControl("hidfooterGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = CType(rptPatientLinking.Items(intcounter).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                            End If
                            c2 = Nothing
                        End If

                    Next
                End With

                ' Focus moves to the relation select, since the patient ID box has been disabled
                ' on the client.
                rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0).FindControl("cmbfooterRelation").Focus()

            ' DeleteRow rebuilds the list from the items and handles each one by comparing
            ' CommandArgument with two fields. An item whose hidSLno equals it is left out of the
            ' table. A kept item whose hidPatientNo equals it is flagged as removed.
            Case "DeleteRow"

                With rptPatientLinking
                    dtPatients.Clear()

                    For intIndex = 0 To rptPatientLinking.Items.Count - 1
                        ' Skipped items simply vanish from the rebuilt list, and the remaining
                        ' rows get SLno renumbered 1..n.
                        If e.CommandArgument <> CType(.Items(intIndex).FindControl("hidSLno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                            'Fill the datatable with existing Repeter Items 
                            drPatient = dtPatients.NewRow
                            intSLno = intSLno + 1
                            drPatient("SLno") = intSLno
                            drPatient("PatientNo") = CType(.Items(intIndex).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("PatientName") = CType(.Items(intIndex).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("Gender") = CType(.Items(intIndex).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("Age") = CType(.Items(intIndex).FindControl("hidAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("Address") = CType(.Items(intIndex).FindControl("hidAddress"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("YearAge") = CType(.Items(intIndex).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("Mobile") = CType(.Items(intIndex).FindControl("hidMobile"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("AgeGender") = CType(.Items(intIndex).FindControl("hidAgeGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            drPatient("EntryDate") = CType(.Items(intIndex).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            ' The Boolean visibility is stored in a string column, so it becomes
                            ' "True" or "False".
                            drPatient("IsComboVisible") = CType(.Items(intIndex).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible

                            If CType(rptPatientLinking.Items(intIndex).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible = True Then
                                drPatient("RelationCode") = CType(rptPatientLinking.Items(intIndex).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value

                                ' Once a code has been chosen, the row switches to showing the
                                ' relation as text. With no choice the select stays visible and
                                ' the Relation text stays empty.
                                If drPatient("RelationCode") <> "" Then
                                    drPatient("IsComboVisible") = "False"

                                    If drPatient("RelationCode") = "FT" Then
                                        drPatient("Relation") = "Father"

                                    ElseIf drPatient("RelationCode") = "MT" Then
                                        drPatient("Relation") = "Mother"

                                    ElseIf drPatient("RelationCode") = "WF" Then
                                        drPatient("Relation") = "Wife"

                                    ElseIf drPatient("RelationCode") = "CD" Then
                                        drPatient("Relation") = "Child"

                                    ElseIf drPatient("RelationCode") = "UL" Then
                                        drPatient("Relation") = "Uncle"

                                    ElseIf drPatient("RelationCode") = "SF" Then
                                        drPatient("Relation") = "Self"

                                    ElseIf drPatient("RelationCode") = "HB" Then
                                        drPatient("Relation") = "Husband"

                                    ElseIf drPatient("RelationCode") = "DR" Then
                                        drPatient("Relation") = "Donor"

                                    ElseIf drPatient("RelationCode") = "SG" Then
                                        drPatient("Relation") = "Surrogate"

                                    End If
                                End If
                            Else
                                ' Rows already showing text keep their stored code and relation
                                ' text.
                                drPatient("RelationCode") = CType(rptPatientLinking.Items(intIndex).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                                drPatient("Relation") = CType(rptPatientLinking.Items(intIndex).FindControl("hidRelation"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            End If

                            ' A kept row whose patient number equals the argument is marked
                            ' removed and stays in the rebuilt table, hidden, so that save sends it.
                            If e.CommandArgument <> CType(rptPatientLinking.Items(intIndex).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value Then
                                ' Other rows keep their earlier flag, so removals made before this
                                ' delete persist.
                                drPatient("IsRemoved") = CType(rptPatientLinking.Items(intIndex).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                            Else
                                drPatient("IsRemoved") = "Y"
                            End If
                            dtPatients.Rows.Add(drPatient)

                        End If
                    Next

                    ' Rebinding hides the rows flagged "Y" through ItemDataBound while keeping
                    ' them as items.
                    rptPatientLinking.DataSource = dtPatients
                    rptPatientLinking.DataBind()
                    RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", False)
                End With

        End Select
    End Sub

    ''' <summary>
    ''' Registers a script with ScriptManager, which also works on partial-page postbacks. When
    ''' addScriptTag is True the script is wrapped in a jQuery ready handler; the final True passed
    ''' to RegisterClientScriptBlock makes ScriptManager add the script tags itself.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ' ScriptManager ignores a second block registered with the same type and key. The key
        ' combines the current second with an Rnd value, so several scripts registered in one
        ' request get different keys.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        'Rnd(1500) added on 29/10/2011 to resolve javascript concurrency issue
    End Sub
    ''' <summary>
    ''' Makes a value usable inside a single-quoted DataTable.Select literal by doubling each quote:
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function FilterLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Return value.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Save follows one of three paths. A pending footer entry is first committed through AddRow.
    ''' Otherwise existing rows are checked with ValidateBeforeSave. With neither, a warning is
    ''' shown. A blank main patient ID stops everything.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        If txtPatientID.Value = "" Then
            RunScript("ShowError('Warning','Patient ID cannot be blank');", False)
            txtPatientID.Focus()
            Exit Sub
        End If

        Dim c1 As Control = rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0)

        ' Text in the footer ID counts as a pending entry, so save first runs the same AddRow
        ' logic as pressing the add image.
        If CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Value <> "" Then
            Dim btnAdd As System.Web.UI.WebControls.ImageButton
            Dim CommandArguments As CommandEventArgs
            Dim RepeaterArguments As RepeaterCommandEventArgs

            ' The footer's imgAdd is cast implicitly to ImageButton. Its CommandName and
            ' CommandArgument drive the Select Case in the ItemCommand handler.
            btnAdd = c1.FindControl("imgAdd")

            CommandArguments = New CommandEventArgs(btnAdd.CommandName, btnAdd.CommandArgument)
            ' The event is built with the footer item as its item, so the handler sees the same
            ' arguments a real click on imgAdd would give.
            RepeaterArguments = New RepeaterCommandEventArgs(rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1), btnAdd, CommandArguments)
            rptPatientLinking_ItemCommand(btnAdd, RepeaterArguments)

            ' "Y" is set only when AddRow accepted the footer row, so any failed check in AddRow
            ' stops the save here.
            If ViewState("Added") = "Y" Then
                SavePatientLinking()
            End If


        ElseIf rptPatientLinking.Items.Count > 0 Then
            ' With no pending footer entry but some listed rows, each non-removed row is checked
            ' before saving.
            If (ValidateBeforeSave() = True) Then
                SavePatientLinking()
            End If
        Else
            RunScript("ShowError('Warning','Select patients for linking.');", True)
            CType(c1.FindControl("txtfooterPatId"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
            Exit Sub
        End If

        c1 = Nothing

    End Sub
    ''' <summary>
    ''' Builds one DTO per repeater item, removed ones included with IsRemoved set, and collects the
    ''' names of non-removed items that have no relation. If any are missing, it shows one warning
    ''' and saves nothing. Otherwise it passes the main patient ID and the list to
    ''' MRDPatientLinkingBLL.Save, and on success clears the page's list.
    ''' </summary>
    Private Sub SavePatientLinking()
        Dim lstmrdPL As New List(Of MRDPatientLInkingDTO)
        Dim mrdPLDTO As New MRDPatientLInkingDTO
        Dim mrdBLL As New MRDPatientLinkingBLL

        Dim bCheck As Boolean = False
        Dim sRelation As String
        Dim sDate As String
        Dim sTempRel As String = ""

        With rptPatientLinking
            For intindex = 0 To rptPatientLinking.Items.Count - 1

                ' A fresh DTO for each item keeps the list entries distinct objects.
                mrdPLDTO = New MRDPatientLInkingDTO
                sRelation = ""
                'to get the relation from the select relation
                If CType(.Items(intindex).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible = True Then
                    sRelation = CType(.Items(intindex).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value
                Else

                    'get the relation from the relationship hidden field
                    sRelation = CType(.Items(intindex).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                End If

                ' Removed rows are sent without requiring a relation, since they are being
                ' unlinked.
                If CType(rptPatientLinking.Items(intindex).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "N" Then
                    If sRelation = "" Then
                        If sTempRel = "" Then
                            ' With two rows missing a relation, the message becomes "Enter
                            ' relation for patient(s) A,B".
                            sTempRel = "Enter relation for patient(s) " + CType(.Items(intindex).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        Else
                            sTempRel = sTempRel + "," + CType(.Items(intindex).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                        End If

                    End If
                End If

                mrdPLDTO.RelativePatNo = CType(.Items(intindex).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                mrdPLDTO.Relation = sRelation
                mrdPLDTO.DataFrom = "M"
                If CType(.Items(intindex).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "" Then
                    'Added to resolve FogBags on 25/10/2018
                    sDate = CType(.Items(intindex).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    ' The entry date is read as dd/MM/yyyy. When ConvertToDate reports failure,
                    ' EntryDate is set to Nothing, the same as for an empty hidden date.
                    If _genfun.ConvertToDate(sDate, mrdPLDTO.EntryDate, "dd/MM/yyyy") Then
                    Else
                        mrdPLDTO.EntryDate = Nothing
                    End If

                Else
                    mrdPLDTO.EntryDate = Nothing
                End If
                ' The current local time is formatted with the invariant culture and then parsed
                ' back with the same pattern, so the format and the text agree. The Boolean result
                ' is not checked.
                _genfun.ConvertToDate(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), mrdPLDTO.EditDate, "dd/MM/yyyy hh:mm:ss tt")
                ' IIf turns the "Y" flag into True; any other value, including "N", gives False.
                mrdPLDTO.IsRemoved = IIf(CType(.Items(intindex).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Y", True, False)

                lstmrdPL.Add(mrdPLDTO)


            Next
        End With
        ' The check runs after the loop so that the warning can list every patient missing a
        ' relation. JavaScriptStringEncode keeps quotes in names from breaking the script string.
        If sTempRel <> "" Then
            RunScript("ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(sTempRel) & "');", True)
            Exit Sub
        End If

        bCheck = mrdBLL.Save(txtPatientID.Value, lstmrdPL)

        ' On success the list is cleared and then reloaded through LoadRelations with a
        ' single-space ID, leaving the repeater bound to the BLL's table with IsRemoved added.
        If bCheck Then
            RunScript("ShowSuccess();", True)
            rptPatientLinking.DataSource = Nothing
            rptPatientLinking.DataBind()
            txtPatientID.Value = " "
            LoadRelations(txtPatientID.Value)
            RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", True)
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored relatives of the entered main patient, hides the search panel, and enables
    ''' search only when an address has been filled in.
    ''' </summary>
    Protected Sub btnFillRptr_ServerClick(sender As Object, e As EventArgs) Handles btnFillRptr.ServerClick
        LoadRelations(txtPatientID.Value)
        RunScript("$('#divSearch').hide();", True)
        If txtAddress.Value <> "" Then
            btnSearch.Enabled = True
        Else
            btnSearch.Enabled = False
        End If

        rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0).FindControl("txtfooterPatId").Focus()
        RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", True)
    End Sub
    ''' <summary>
    ''' Binds the stored relatives of a patient. The IsRemoved column is added with default "N",
    ''' which rows already in the table also receive, so every bound item carries a removal flag for
    ''' ItemDataBound, the rebuild loops and save.
    ''' </summary>
    Sub LoadRelations(ByVal Patientno As String)
        Dim mrdBLL As New MRDPatientLinkingBLL
        Dim dt As New DataTable
        dt = mrdBLL.LoadRelationPatients(Patientno)
        Dim dc As New DataColumn
        dc.ColumnName = "IsRemoved"
        dc.DefaultValue = "N"
        dt.Columns.Add(dc)

        rptPatientLinking.DataSource = dt
        rptPatientLinking.DataBind()

    End Sub
    ''' <summary>
    ''' Fills the search repeater from the BLL. It shows the panel and overlay and sets hidHasValue
    ''' to "1" when rows come back, or warns and sets it to "0" when none do. The search button is
    ''' re-enabled either way.
    ''' </summary>
    Sub LoadSearchRepeater(ByVal PatientNo As String, ByVal Address As String)
        Dim mrdBLL As New MRDPatientLinkingBLL
        Dim dt As New DataTable
        dt = mrdBLL.LoadSearch(PatientNo, Address)
        If dt.Rows.Count > 0 Then
            rptPatientSearch.DataSource = dt
            rptPatientSearch.DataBind()
            RunScript("$('#divSearch').show();", True)
            _genfun.RunScript(Me, "$('#divOverlaymsg').show();", True)
            hidHasValue.Value = "1"
        Else
            RunScript("ShowError('Warning', 'Matching list not found');", True)
            RunScript("$('#divSearch').hide();", True)
            _genfun.RunScript(Me, "$('#divOverlaymsg').hide();", True)
            hidHasValue.Value = "0"
        End If
        btnSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Clears the main patient fields and disables search. The list is reset by binding Nothing and
    ''' then reloading through LoadRelations with a single-space ID, as after a successful save.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        txtPatientID.Value = String.Empty
        txtPatientName.Value = String.Empty
        txtGender.Value = String.Empty
        txtAge.Value = String.Empty
        txtAddress.Value = String.Empty
        txtMobile.Value = String.Empty
        ' An empty hidHasValue means no search has been run, as distinct from "1" (results found)
        ' and "0" (none found).
        hidHasValue.Value = ""
        btnSearch.Enabled = False
        rptPatientLinking.DataSource = Nothing
        rptPatientLinking.DataBind()
        txtPatientID.Value = " "
        LoadRelations(txtPatientID.Value)
        txtPatientID.Focus()
        RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", True)
    End Sub
    ''' <summary>
    ''' Merges the checked search results into the link list. Existing items are copied first with
    ''' their select visibility kept as "True" or "False". Then each checked search row whose
    ''' patient number is not already present is appended with no relation and with its select
    ''' shown, so the user picks the relation in that row.
    ''' </summary>
    Protected Sub btnOK_ServerClick(sender As Object, e As EventArgs) Handles btnOK.ServerClick

        Dim dtnew As New DataTable
        dtnew.Columns.Add("PatientNo")
        dtnew.Columns.Add("PatientName")
        dtnew.Columns.Add("Gender")
        dtnew.Columns.Add("Age")
        dtnew.Columns.Add("Address")
        dtnew.Columns.Add("Mobile")
        dtnew.Columns.Add("Relation")
        dtnew.Columns.Add("RelationCode")
        dtnew.Columns.Add("EntryDate")
        dtnew.Columns.Add("IsComboVisible")
        dtnew.Columns.Add("AgeGender")
        dtnew.Columns.Add("YearAge")
        dtnew.Columns.Add("IsRemoved")

        Dim dr As DataRow
        With rptPatientLinking
            For intCounter = 0 To rptPatientLinking.Items.Count - 1
                dr = dtnew.NewRow
                dr("PatientNo") = CType(.Items(intCounter).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("PatientName") = CType(.Items(intCounter).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("Gender") = CType(.Items(intCounter).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("Age") = CType(.Items(intCounter).FindControl("hidAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("Address") = CType(.Items(intCounter).FindControl("hidAddress"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("Mobile") = CType(.Items(intCounter).FindControl("hidMobile"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("Relation") = CType(.Items(intCounter).FindControl("hidRelation"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("RelationCode") = CType(.Items(intCounter).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("EntryDate") = CType(.Items(intCounter).FindControl("hidEntryDate"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                ' Keeps rows that still await a relation in select mode after the rebind.
                If CType(.Items(intCounter).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Visible = True Then
                    dr("IsComboVisible") = "True"
                Else
                    dr("IsComboVisible") = "False"
                End If

                dr("AgeGender") = CType(.Items(intCounter).FindControl("hidAgeGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("YearAge") = CType(.Items(intCounter).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                dr("IsRemoved") = CType(.Items(intCounter).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                dtnew.Rows.Add(dr)
            Next
        End With

        'Add selected Records from the datatable
        Dim intcount As Integer
        With rptPatientSearch
            For intcount = 0 To rptPatientSearch.Items.Count - 1
                ' A row is created on every pass but added only when both tests pass; rows that
                ' are not added are discarded.
                dr = dtnew.NewRow
                'Finds the select checkbox
                If dtnew.Select("PatientNo='" + FilterLiteral(CType(.Items(intcount).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) + "'").Count = 0 _
                    AndAlso CType(.Items(intcount).FindControl("chkSelect"), System.Web.UI.WebControls.CheckBox).Checked = True Then

                    ' The duplicate test runs against dtnew as it grows, so a patient already
                    ' linked, or already added earlier in this loop, is not added twice.
                    dr("PatientNo") = CType(.Items(intcount).FindControl("hidPatientNo"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("PatientName") = CType(.Items(intcount).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Gender") = CType(.Items(intcount).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Age") = CType(.Items(intcount).FindControl("hidAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Address") = CType(.Items(intcount).FindControl("hidAddress"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Mobile") = CType(.Items(intcount).FindControl("hidMobile"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("Relation") = ""
                    dr("RelationCode") = ""
                    dr("EntryDate") = ""
                    ' New rows show the relation select so the user can choose a relation before
                    ' saving. SavePatientLinking refuses to save while any active row's relation
                    ' is empty.
                    dr("IsComboVisible") = "True"
                    dr("AgeGender") = CType(.Items(intcount).FindControl("hidAgeGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("YearAge") = CType(.Items(intcount).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    dr("IsRemoved") = "N"

                    dtnew.Rows.Add(dr)

                End If
            Next
        End With

        ' Rebinding replaces the list with the merged table, and rows flagged as removed stay
        ' hidden.
        rptPatientLinking.DataSource = dtnew
        rptPatientLinking.DataBind()

        rptPatientLinking.Controls(rptPatientLinking.Controls.Count - 1).Controls(0).FindControl("txtfooterPatId").Focus()
        _genfun.RunScript(Me, "$('#divOverlaymsg').hide();", True)
        RunScript("$('#rptPatientLinking_imgAdd').attr('disabled','disabled');", True)
    End Sub
    ''' <summary>
    ''' Checks each non-removed item against gender and age rules before a save. The first item that
    ''' fails gets a warning naming the patient, its edit button receives focus, and the function
    ''' returns False. The rules here are looser than in AddRow: males are refused only MT and WF,
    ''' females only FT, UL and HB, and there is no 13-year gap.
    ''' </summary>
    Public Function ValidateBeforeSave() As Boolean
        'To validate the age gender before save
        '*************************************************************************************
        'If the selected patient gender is male then should not select MT,WF in the relation
        '*************************************************************************************
        'To compare the age

        Dim patientName As String
        Dim searchRelation As String


        For intcount = 0 To rptPatientLinking.Items.Count - 1

            If CType(rptPatientLinking.Items(intcount).FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "N" Then

                'to get the relation from the relationship hidden field
                searchRelation = CType(rptPatientLinking.Items(intcount).FindControl("hidRelationCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value

                ' Rows merged from a search have an empty hidden code, so their relation comes
                ' from the select in the row.
                If searchRelation = "" Then
                    'to get the relation from the select relation
                    searchRelation = CType(rptPatientLinking.Items(intcount).FindControl("cmbRelation"), System.Web.UI.HtmlControls.HtmlSelect).Value
                End If


                ' The name is placed inside a single-quoted script string, so it is encoded first.
                patientName = HttpUtility.JavaScriptStringEncode(CType(rptPatientLinking.Items(intcount).FindControl("hidPatientName"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)

                If CType(rptPatientLinking.Items(intcount).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Male" _
            AndAlso (searchRelation = "MT" Or searchRelation = "WF") Then

                    RunScript("ShowError('Warning','" & patientName & " does not match with the relation & gender');", False)
                    CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                    ValidateBeforeSave = False
                    Exit Function
                ElseIf CType(rptPatientLinking.Items(intcount).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Female" _
                AndAlso (searchRelation = "FT" Or searchRelation = "UL" Or searchRelation = "HB") Then
                    RunScript("ShowError('Warning','" & patientName & " does not match with the relation & gender');", False)
                    CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                    ValidateBeforeSave = False
                    Exit Function

                ElseIf CType(rptPatientLinking.Items(intcount).FindControl("hidGender"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = txtGender.Value Then
                    If searchRelation = "HB" Or searchRelation = "WF" Then
                        RunScript("ShowError('Warning','" & patientName & " does not match with the relation & gender');", False)
                        CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                        ValidateBeforeSave = False
                        Exit Function
                    End If

                ElseIf searchRelation = "SF" Then
                    RunScript("ShowError('Warning','" & patientName & " does not match with the gender');", False)
                    CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                    ValidateBeforeSave = False
                    Exit Function
                End If


                ' Age rules run only when both the relative's year age and the main patient's age
                ' text are present. The main age is parsed the same way as in AddRow.
                If (CType(rptPatientLinking.Items(intcount).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value <> "") _
                                    And (txtAge.Value <> "") Then

                    Dim searchAge As Integer
                    Dim patientAge As String

                    searchAge = CType(rptPatientLinking.Items(intcount).FindControl("hidYearAge"), System.Web.UI.HtmlControls.HtmlInputHidden).Value
                    patientAge = txtAge.Value.Split(" ")(0)
                    patientAge = patientAge.Substring(0, patientAge.LastIndexOf("Y"))

                    ' For example, with the patient at 40, a father aged 35 is refused. A child
                    ' aged 40 is also refused, because the child test uses >=.
                    If searchAge < patientAge And (searchRelation = "FT" Or searchRelation = "MT") Then
                        RunScript("ShowError('Warning','" & patientName & " age does not match with the relative age');", False)
                        CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                        ValidateBeforeSave = False
                        Exit Function
                    ElseIf searchRelation = "CD" And searchAge >= patientAge Then
                        RunScript("ShowError('Warning','" & patientName & " age does not match with the relative age');", False)
                        CType(rptPatientLinking.Items(intcount).FindControl("imgEdit"), System.Web.UI.WebControls.ImageButton).Focus()
                        ValidateBeforeSave = False
                        Exit Function
                    End If
                End If


            End If
        Next
        ' Reached only when no active item failed a rule.
        Return True
    End Function
    ''' <summary>
    ''' The search is driven by hidAddress1, not by the visible address box.
    ''' </summary>
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        LoadSearchRepeater(txtPatientID.Value, hidAddress1.Value)
    End Sub

    ''' <summary>
    ''' Hides items flagged as removed instead of leaving them out of the list. They remain repeater
    ''' items, so their hidden fields are still read by the rebuild loops and by SavePatientLinking.
    ''' </summary>
    Protected Sub rptPatientLinking_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptPatientLinking.ItemDataBound
        ' Header and footer items are excluded, because hidIsRemoved exists only in data items.
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

            If CType(e.Item.FindControl("hidIsRemoved"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "Y" Then
                e.Item.Visible = False
            End If


        End If
    End Sub
End Class
