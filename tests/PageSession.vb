Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' One browser tab on the running page: it keeps the form's fields as the last answer rendered
''' them and posts them back, as the page's async postbacks do (disabled boxes included), and it
''' fills the boxes from the look-up call as the page's script does.
''' </summary>
Public Class PageSession
    Private Shared ReadOnly Client As New HttpClient()
    Public Shared ReadOnly Url As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/MRD/PatientLinking.aspx"

    Public Property Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Shared Function Open() As PageSession
        Dim session As New PageSession
        Dim response As HttpResponseMessage = Client.GetAsync(Url).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        session.Read(response)
        Return session
    End Function

    ''' <summary>The patient's details as the page's look-up call (PatientDetails.ashx) answers them.</summary>
    Public Shared Function LookUp(ByVal patientNo As String) As Dictionary(Of String, String)
        Dim json As String = Client.GetStringAsync(Url.Replace("PatientLinking.aspx", "PatientDetails.ashx?PatientNo=" & Uri.EscapeDataString(patientNo))).Result
        Return Regex.Matches(json, """(\w+)"":""((?:[^""\\]|\\.)*)""").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) Regex.Unescape(m.Groups(2).Value))
    End Function

    ''' <summary>Fills the header from the look-up and loads the patient's relatives, as the page's script does.</summary>
    Public Shared Function OpenPatient(ByVal patientNo As String) As PageSession
        Dim page As PageSession = Open()
        Dim patient As Dictionary(Of String, String) = LookUp(patientNo)
        page("txtPatientID") = patientNo
        page("txtPatientName") = patient("PatientName")
        page("txtAge") = patient("Age")
        page("hidYearAge") = patient("YearAge")
        page("txtGender") = patient("Gender")
        page("txtMobile") = patient("Mobile")
        page("txtAddress") = patient("Address")
        page("hidAddress1") = patient("Address")
        page.PostBack("btnFillRptr")
        Return page
    End Function

    ''' <summary>Fills the footer row from the look-up as the page's script does, picks the relation and clicks Add.</summary>
    Public Sub AddRow(ByVal patientNo As String, ByVal relationCode As String)
        If patientNo <> "" Then
            Dim patient As Dictionary(Of String, String) = LookUp(patientNo)
            Me("$txtfooterpatname") = patient("PatientName")
            Me("$txtfooterAge") = patient("AgeGender")
            Me("$hidfooterAge") = patient("YearAge")
            Me("$hidfooterGender") = patient("Gender")
            Me("$txtfooterAddress") = patient("Address")
            Me("$txtfooterMobile") = patient("Mobile")
        End If
        Me("$txtfooterPatId") = patientNo
        Me("$cmbfooterRelation") = relationCode
        ClickImage("imgAdd")
    End Sub

    ''' <summary>Ticks every patient of the search pop-up.</summary>
    Public Sub TickAll()
        For Each box As Match In Regex.Matches(Html, "name=""([^""]*\$chkSelect)""")
            Fields(box.Groups(1).Value) = "on"
        Next
    End Sub

    ''' <summary>Posts the form as __doPostBack(target) does.</summary>
    Public Sub PostBack(ByVal target As String)
        Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", target}})
    End Sub

    ''' <summary>Posts the form as a click on the submit button named name.</summary>
    Public Sub Submit(ByVal name As String)
        Post(New Dictionary(Of String, String) From {{name, "x"}})
    End Sub

    ''' <summary>Posts the form as a click on the image button (of the row-th row) whose name ends with suffix.</summary>
    Public Sub ClickImage(ByVal suffix As String, Optional ByVal row As Integer = 0)
        Dim name As String = Regex.Matches(Html, "<input type=""image"" name=""([^""]*\$" & suffix & ")""")(row).Groups(1).Value
        Post(New Dictionary(Of String, String) From {{name & ".x", "5"}, {name & ".y", "5"}})
    End Sub

    ''' <summary>The value of the one field whose name ends with suffix, such as "$txtfooterPatId".</summary>
    Default Public Property Field(ByVal suffix As String) As String
        Get
            Return Fields(FieldName(suffix))
        End Get
        Set(ByVal value As String)
            Fields(FieldName(suffix)) = value
        End Set
    End Property

    Private Function FieldName(ByVal suffix As String) As String
        Return Fields.Keys.Single(Function(k) k.EndsWith(suffix))
    End Function

    ''' <summary>The rows of a repeater: each one's hidden field whose name ends with suffix.</summary>
    Public Function Rows(Optional ByVal suffix As String = "$hidPatientNo", Optional ByVal repeater As String = "rptPatientLinking") As List(Of String)
        Return Fields.Where(Function(f) f.Key.StartsWith(repeater & "$") AndAlso f.Key.EndsWith(suffix)).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>The messages of the ShowError('Warning', ...) calls that the answer registers in the form.</summary>
    Public Function Errors() As List(Of String)
        Return Regex.Matches(Html.Substring(Html.IndexOf("<form")), "ShowError\('Warning', ?'((?:[^'\\]|\\.)*)'\)").Cast(Of Match)().Select(Function(m) Regex.Unescape(m.Groups(1).Value)).ToList()
    End Function

    Private Sub Post(ByVal extra As Dictionary(Of String, String))
        Dim form As New Dictionary(Of String, String)(Fields)
        For Each pair In extra
            form(pair.Key) = pair.Value
        Next
        Dim response As HttpResponseMessage = Client.PostAsync(Url, New FormUrlEncodedContent(form)).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Read(response)
    End Sub

    Private Sub Read(ByVal response As HttpResponseMessage)
        Html = response.Content.ReadAsStringAsync().Result
        Fields.Clear()
        For Each input As Match In Regex.Matches(Html, "<input\b([^>]*)>")
            Dim a As Dictionary(Of String, String) = Attributes(input.Groups(1).Value)
            Dim type As String = If(a.ContainsKey("type"), a("type"), "text")
            If Not a.ContainsKey("name") OrElse {"submit", "button", "image"}.Contains(type) Then Continue For
            If type = "checkbox" AndAlso Not a.ContainsKey("checked") Then Continue For
            Fields(a("name")) = If(a.ContainsKey("value"), a("value"), If(type = "checkbox", "on", ""))
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(Attributes(area.Groups(1).Value)("name")) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each list As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(list.Groups(2).Value, "<option( selected=""selected"")? value=""([^""]*)""")
            Dim chosen As Match = options.Cast(Of Match)().FirstOrDefault(Function(o) o.Groups(1).Success)
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            Fields(Attributes(list.Groups(1).Value)("name")) = If(chosen Is Nothing, "", WebUtility.HtmlDecode(chosen.Groups(2).Value))
        Next
    End Sub

    Private Shared Function Attributes(ByVal text As String) As Dictionary(Of String, String)
        Return Regex.Matches(text, "([\w-]+)=""([^""]*)""").Cast(Of Match)().
            GroupBy(Function(m) m.Groups(1).Value.ToLowerInvariant()).
            ToDictionary(Function(g) g.Key, Function(g) WebUtility.HtmlDecode(g.First().Groups(2).Value))
    End Function
End Class
