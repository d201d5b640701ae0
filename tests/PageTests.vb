''' <summary>The page's jobs, driven over HTTP as a browser posts them. Each test keeps to its own specialities.</summary>
Public Class PageTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' xUnit makes one Site for the whole class and hands it to the constructor, so every test here
    ''' shares one server and one database; each test therefore inserts its own speciality codes,
    ''' such as SHOW, SAVE and RULES, rather than relying on a clean table.
    ''' </summary>
    Private ReadOnly Site As Site

    Public Sub New(site As Site)
        Me.Site = site
    End Sub

    ''' <summary>Adds doctors (code, name, speciality) with qualification, registration number, mobile and email made from the code.</summary>
    Private Sub AddDoctors(ParamArray codeNameSpeciality() As String)
        ' The arguments are read in threes, so a count that is not a multiple of three would index
        ' past the end of the array.
        For i As Integer = 0 To codeNameSpeciality.Length - 1 Step 3
            Dim code As String = codeNameSpeciality(i)
            Site.Sql($"INSERT INTO DOCTORS VALUES ('{code}', '{codeNameSpeciality(i + 1)}', 'MBBS {code}', 'R{code}', 'M{code}', '{code}@clinic.com', '{codeNameSpeciality(i + 2)}');")
        Next
    End Sub

    ''' <summary>A script as the page's RunScript sends it to the browser.</summary>
    Private Shared Function Ran(script As String) As String
        ' The tests compare this text with Contains, so the three spaces and the closing
        ' characters must match the page's output exactly.
        Return "$(document).ready(function() {   " + script + "});"
    End Function

    Private Function Show(speciality As String) As Page
        ' Sets both the visible and the hidden speciality field, then posts from a fresh GET as a
        ' click on btShow.
        Return Site.Open().Post("btShow", "txtspeciality", speciality, "hidspeciality", speciality)
    End Function

    <Fact>
    Public Sub GetRendersTheWholePage()
        Dim html As String = Site.Open().Html
        Assert.StartsWith("<!DOCTYPE html>" & vbCrLf & "<html", html)
        Assert.EndsWith("</body>" & vbCrLf & "</html>", html.TrimEnd())
        Assert.Contains("<title>Speciality Wise Doctors</title>", html)
        Assert.Contains("var HoCode = '';", html)
        Assert.Contains("$('#btSave').click();", html)
        ' Each id must appear after the previous one, starting after </head>, so the loop checks
        ' both that the field exists and that the fields are in this order.
        Dim position As Integer = html.IndexOf("</head>")
        For Each id As String In {"lblTitle", "txtDepartment", "hidDepartment", "txtregno", "hidregno", "txtspeciality", "hidspeciality", "txtEmail",
                                  "txtheadofdepartment", "hidheaddepartment", "hidEmail", "hidmobile", "hidDocQual", "txtMobile", "divDoctors", "btShow",
                                  "SpFavMsg", "SpSaveFavMsg", "btSave", "btnCancel"}
            Dim found As Integer = html.IndexOf($"id=""{id}""")
            Assert.True(found > position, id)
            position = found
        Next
        For Each tag As String In {"div", "table", "tr", "td", "b", "script", "style", "head", "body", "form"}
            ' The pattern "<b[ >]" counts only b tags and not "<body" or "<br", so each tag's
            ' opening and closing counts are compared separately.
            Assert.Equal(Regex.Matches(html, $"<{tag}[ >]").Count, Regex.Matches(html, $"</{tag}>").Count)
        Next
    End Sub

    <Fact>
    Public Sub ShowListsTheDoctorsWithTheSavedOnesTickedAndTheHead()
        AddDoctors("SH1", "Asha Rao", "SHOW", "SH2", "Bala Iyer", "SHOW", "SH3", "Chitra Menon", "OTHER")
        ' The columns are DEPT_CODE, SP_CODE, HEAD_DO_CODE, DO_CODE, DOC_QUAL and DOC_RANK. SH1 is
        ' the saved head, and SH2 is saved under SHOW with rank 3.
        Site.Sql("INSERT INTO SPECIALITY_DOCTORS VALUES ('MED', 'SHOW', 'SH1', 'SH2', 'MBBS SH2', '3');")
        Dim page As Page = Show("SHOW")
        Assert.Contains("Asha Rao", page.Html)
        Assert.Contains("Bala Iyer", page.Html)
        Assert.DoesNotContain("Chitra Menon", page.Html)
        ' Rows are ordered by DOC_NAME, so Asha Rao is ctl01 and Bala Iyer is ctl02. Page records
        ' only checked boxes, so an unticked box has no key at all.
        Assert.False(page.Fields.ContainsKey("rptDeptHeadDetails$ctl01$chkSelectDoc"))
        Assert.Equal("on", page.Fields("rptDeptHeadDetails$ctl02$chkSelectDoc"))
        Assert.Equal("3", page.Fields("rptDeptHeadDetails$ctl02$txtRank"))
        Dim head = Function(shown As Page) {shown.Fields("txtheadofdepartment"), shown.Fields("hidheaddepartment"), shown.Fields("txtregno"), shown.Fields("txtEmail"), shown.Fields("txtMobile")}
        Assert.Equal({"Asha Rao", "SH1", "RSH1", "SH1@clinic.com", "MSH1"}, head(page))
        Assert.Contains(Ran("scrolltbl();"), page.Html)

        ' The next speciality shown keeps nothing of this head: its head has no details, then there is no head.
        Site.Sql("INSERT INTO DOCTORS VALUES ('SH4', 'Dina Paul', 'MD', NULL, NULL, NULL, 'SHOW2'), ('SH5', 'Ezra Lal', 'MD', 'R5', 'M5', 'e@clinic.com', 'SHOW3');" &
                 "INSERT INTO SPECIALITY_DOCTORS VALUES ('MED', 'SHOW2', 'SH4', 'SH4', 'MD', '1');")
        ' The post goes from the previous page, so any head fields it carried would be sent back;
        ' the asserts check that the new speciality replaces them.
        page = page.Post("btShow", "txtspeciality", "SHOW2", "hidspeciality", "SHOW2")
        Assert.Equal({"Dina Paul", "SH4", "", "", ""}, head(page))
        ' SHOW3 has no saved rows, so no doctor's row can be marked as head, and every head field
        ' is empty.
        Assert.Equal({"", "", "", "", ""}, head(page.Post("btShow", "txtspeciality", "SHOW3", "hidspeciality", "SHOW3")))
    End Sub

    <Fact>
    Public Sub SaveIsShownAgainAndASecondSaveReplacesIt()
        ' Six doctors make a post larger than nginx keeps in memory.
        AddDoctors("SA1", "Anil Das", "SAVE", "SA2", "Bina Shah", "SAVE", "SA3", "Chand Bose", "SAVE", "SA4", "Dev Rao", "SAVE", "SA5", "Ela Roy", "SAVE", "SA6", "Feroz Ali", "SAVE")
        ' The post also names Anil Das as head with new contact details and ticks the first two
        ' rows by name order: Anil Das with rank 1 and Bina Shah with rank 2.
        Dim page As Page = Show("SAVE").Post("btSave", "hidDepartment", "MED", "txtheadofdepartment", "Anil Das", "hidheaddepartment", "SA1",
            "hidDocQual", "MBBS SA1", "txtregno", "555", "txtEmail", "A@Clinic.com", "txtMobile", "999",
            "rptDeptHeadDetails$ctl01$chkSelectDoc", "on", "rptDeptHeadDetails$ctl01$txtRank", "1",
            "rptDeptHeadDetails$ctl02$chkSelectDoc", "on", "rptDeptHeadDetails$ctl02$txtRank", "2")
        Assert.Contains(Ran("ShowSuccess();"), page.Html)
        Assert.Contains(Ran("$('#btnCancel').click();"), page.Html)
        ' sqlite3 prints columns separated by "|" and rows separated by line feeds, which is the
        ' format these expected strings use.
        Assert.Equal("555|A@Clinic.com|999", Site.Sql("SELECT DOC_REGNO, DOC_EMAIL, DOC_MOBILE FROM DOCTORS WHERE DO_CODE = 'SA1';"))
        Assert.Equal("MED|SA1|SA1|MBBS SA1|1" & vbLf & "MED|SA1|SA2|MBBS SA2|2",
                     Site.Sql("SELECT DEPT_CODE, HEAD_DO_CODE, DO_CODE, DOC_QUAL, DOC_RANK FROM SPECIALITY_DOCTORS WHERE SP_CODE = 'SAVE' ORDER BY DO_CODE;"))

        page = Show("SAVE")
        Assert.Equal({"on", "1", "on", "2"}, {page.Fields("rptDeptHeadDetails$ctl01$chkSelectDoc"), page.Fields("rptDeptHeadDetails$ctl01$txtRank"),
                                              page.Fields("rptDeptHeadDetails$ctl02$chkSelectDoc"), page.Fields("rptDeptHeadDetails$ctl02$txtRank")})
        Assert.Equal({"Anil Das", "SA1", "555"}, {page.Fields("txtheadofdepartment"), page.Fields("hidheaddepartment"), page.Fields("txtregno")})

        ' A value of Nothing removes both earlier ticks from the form. This leaves only Chand Bose
        ' (ctl03) ticked with rank 5; the email is padded with spaces.
        page = page.Post("btSave", "hidDepartment", "MED", "hidDocQual", "MBBS SA1", "txtEmail", " anil@clinic.com ", "rptDeptHeadDetails$ctl01$chkSelectDoc", Nothing,
            "rptDeptHeadDetails$ctl02$chkSelectDoc", Nothing, "rptDeptHeadDetails$ctl03$chkSelectDoc", "on", "rptDeptHeadDetails$ctl03$txtRank", "5")
        Assert.Contains(Ran("ShowSuccess();"), page.Html)
        ' The first save's two rows are gone and only the new one remains, so the second save
        ' replaced the list rather than adding to it.
        Assert.Equal("SA3|5", Site.Sql("SELECT DO_CODE, DOC_RANK FROM SPECIALITY_DOCTORS WHERE SP_CODE = 'SAVE';"))
    End Sub

    <Fact>
    Public Sub CancelClearsTheHiddenFieldsAndTheList()
        AddDoctors("CA1", "Devi Nair", "CANCEL")
        Dim page As Page = Show("CANCEL").Post("btnCancel", "hidDepartment", "MED", "hidheaddepartment", "CA1", "hidDocQual", "MBBS CA1", "hidregno", "1", "hidEmail", "e")
        For Each field As String In {"hidDepartment", "hidheaddepartment", "hidregno", "hidDocQual", "hidEmail", "hidspeciality"}
            Assert.Equal("", page.Fields(field))
        Next
        Assert.DoesNotContain("Devi Nair", page.Html)
        Assert.DoesNotContain("id=""tblDoctors""", page.Html)
    End Sub

    <Fact>
    Public Sub SaveRefusesWithoutAHeadAValidEmailOrATickedDoctorAndWritesNothing()
        AddDoctors("RU1", "Esha Jain", "RULES", "RU2", "Farid Khan", "RULES")
        Dim shown As Page = Show("RULES")
        ' The shared form for each refusal: a department, a head code and one ticked row.
        Dim ticked() As String = {"hidDepartment", "MED", "hidheaddepartment", "RU1", "rptDeptHeadDetails$ctl01$chkSelectDoc", "on"}

        Dim page As Page = shown.Post("btSave", ticked.Concat({"txtheadofdepartment", "", "txtregno", "42", "txtEmail", "x@y.com", "txtMobile", "7"}).ToArray())
        Assert.Contains(Ran("ShowError('Warning','Please Select Head of Department');"), page.Html)
        Assert.Equal({"", "", ""}, {page.Fields("txtregno"), page.Fields("txtEmail"), page.Fields("txtMobile")})

        Dim started As DateTime = DateTime.Now
        ' The long address with a trailing dot must be refused, and the time check requires the
        ' answer to come back within five seconds.
        page = shown.Post("btSave", ticked.Concat({"txtheadofdepartment", "Esha Jain", "txtEmail", "esha@governmentmedicalcollegehospitalchennai.com."}).ToArray())
        Assert.Contains(Ran("ShowError('Warning','Not a Valid Email ID');"), page.Html)
        Assert.True(DateTime.Now - started < TimeSpan.FromSeconds(5))

        page = shown.Post("btSave", "hidDepartment", "MED", "hidheaddepartment", "RU1", "txtheadofdepartment", "Esha Jain", "txtregno", "42")
        Assert.Contains(Ran("ShowError('Warning','Please Select Doctors Under The Selected Speciality');"), page.Html)

        ' An empty result from sqlite3 means no rows were written for RULES.
        Assert.Equal("", Site.Sql("SELECT * FROM SPECIALITY_DOCTORS WHERE SP_CODE = 'RULES';"))
        ' "RRU1" is the registration number AddDoctors made, so the 42 that was posted never
        ' reached DOCTORS.
        Assert.Equal("RRU1", Site.Sql("SELECT DOC_REGNO FROM DOCTORS WHERE DO_CODE = 'RU1';"))
    End Sub

    <Fact>
    Public Sub FailuresAreWrittenToTheLogFile()
        ' This is the path AddToLogFile falls back to when the LogFile setting is empty.
        Dim log As String = Path.Combine(Site.Root, "App_Data", "ErrorLog.txt")
        AddDoctors("LO1", "Gita Pai", "LOG")
        Site.Sql("INSERT INTO SPECIALITY_DOCTORS VALUES ('MED', 'LOG', 'LO1', 'LO1', 'MBBS LO1', '1');")
        ' A head that is not a doctor can't be written: Save fails, and the doctors saved before stay.
        Dim page As Page = Show("LOG").Post("btSave", "txtheadofdepartment", "Nobody", "hidheaddepartment", "NONE", "rptDeptHeadDetails$ctl01$chkSelectDoc", "on")
        Assert.DoesNotContain(Ran("ShowSuccess();"), page.Html)
        ' The earlier row is still there, which shows that the delete done in the same transaction
        ' was rolled back too.
        Assert.Equal("MED|LOG|LO1|LO1|MBBS LO1|1", Site.Sql("SELECT * FROM SPECIALITY_DOCTORS WHERE SP_CODE = 'LOG';"))
        Assert.Contains("SaveDoctorUnderSpeciality", File.ReadAllText(log))

        File.Move(Site.Database, Site.Database + ".away")
        Try
            Show("LOG")
        Finally
            ' Finally puts the database back even if Show throws, so later tests keep their data;
            ' passing True overwrites anything left at that path.
            File.Move(Site.Database + ".away", Site.Database, True)
        End Try
        Assert.Contains("Method : btnShow_Click", File.ReadAllText(log))
    End Sub
End Class
