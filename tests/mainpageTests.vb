' One test for each thing the window does, then the branches and error paths those rest on.
Public Class mainpageTests
    ''' <summary>
    ''' Report page path relative to the service base; tests append a specimen number, "&amp;suser="
    ''' and the user to get the address the report menus must open.
    ''' </summary>
    Private Const ReportPage As String = "syrinor_system/result/kks_report.php?labno="

    <Fact>
    Public Sub StartedProgramOpensTheWindowForTheUserAtTheConfiguredWebPath()
        ' A fresh current folder holding the export folder and the Word template, so files the
        ' program writes stay apart from other tests.
        NewRunFolder()
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        ' The program runs as its own mono process from the run folder, so its assemblies are
        ' copied next to it.
        For Each part In Directory.GetFiles(here, "*.dll").Concat({Path.Combine(here, "WindowsApplication1.exe")})
            File.Copy(part, Path.GetFileName(part))
        Next
        ' The copied config gets this run's service address in place of the fixed one, so WEB_PATH
        ' read in Module1.Main points at the listening port.
        File.WriteAllText("WindowsApplication1.exe.config", File.ReadAllText(Path.Combine(here, "WindowsApplication1.exe.config")).Replace("http://127.0.0.1:8080/", Web()))
        ' Arguments follow the order Module1.Main reads them: user name, display name (quoted for
        ' its space), group, location.
        Dim program As Diagnostics.Process = Diagnostics.Process.Start("mono", "WindowsApplication1.exe somchai ""Somchai Jaidee"" staff H01")
        Try
            ' create_xml_file overwrites one file on every download, so the wait is for a closing
            ' recievedate element, not merely for the file to exist.
            WaitFor(Function() File.Exists("C:\dravovel_pro\tmp_xml.xml") AndAlso File.ReadAllText("C:\dravovel_pro\tmp_xml.xml").Contains("</recievedate>"))
            ' Two dates here against three in ShowAllReceiveDates, newest first.
            Assert.Equal({"2556-02-10", "2556-02-03"}, Xml.Linq.XElement.Load("C:\dravovel_pro\tmp_xml.xml").Elements("recievedate").Select(Function(d) d.Value))
        Finally
            ' The program's window never closes on its own, so the process is killed even when the
            ' wait times out or the assertion fails.
            program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub UserDetailShowsTheUserAndHisHospitals()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Column 1 of the user list holds, in order, the four values Open puts into
                       ' E_USERNAME, E_NAME, E_SGROUP and E_LOCATION.
                       Assert.Equal({"somchai", "Somchai Jaidee", "staff", "H01"}, Column(page.ListView3, 1))
                       ' The fourth row lists the location code and hospital names side by side;
                       ' Take(7) also checks that the cells after them are present but empty.
                       Assert.Equal({"สิทธิการเข้าดู", "H01", "โรงพยาบาลบ้านนา", "Riverside Clinic", "", "", ""},
                                    page.ListView3.Items(3).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).Take(7).ToArray())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ReceiveDatesOfSpecimensInWorkOnStart()
        OnUiThread(Sub() Assert.Equal({"2556-02-10", "2556-02-03"}, Column(Open().ListView2, 0)))
    End Sub

    <Fact>
    Public Sub ShowAllReceiveDates()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Button7 replaces the list with every receive date of the user's
                       ' locations, adding the date the start list left out.
                       page.Button7.PerformClick()
                       Assert.Equal({"2556-02-10", "2556-02-03", "2556-01-15"}, Column(page.ListView2, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickedDateShowsThatDaysSpecimens()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       SelectRow(page.ListView2, "2556-02-10")
                       ' ListView offers no public way to raise DoubleClick, so the protected
                       ' OnDoubleClick is called by reflection; the date row is selected first so
                       ' the handler has a date to look up.
                       GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(page.ListView2, {EventArgs.Empty})
                       Assert.Equal({"S56-00020", "S56-00021"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SearchByFirstNameAndSurname()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Only parts of the first name and surname are typed, so the search must
                       ' match substrings, here in two different tables.
                       page.txtName.Text = "สม"
                       page.txSurname.Text = "ใจ"
                       page.Button17.PerformClick()
                       Assert.Equal({"S56-00013", "CY56-0007"}, Column(page.ListView1, 0))
                       ' The expected text has two spaces before the surname, so the way title,
                       ' name and surname are joined is checked exactly.
                       Assert.Equal("นาง สมศรี  ใจดี", page.ListView1.Items(0).SubItems(1).Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub SearchBySpNo()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' The typed text is a prefix of both expected numbers, so the number search
                       ' matches partially.
                       page.TextBox2.Text = "S56-0001"
                       page.Button6.PerformClick()
                       Assert.Equal({"S56-00012", "S56-00013"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SearchByHn()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' One HN spans three tables, and the HN search returns specimens of each,
                       ' finished or not.
                       page.txtHN.Text = "HN2002"
                       page.Button18.PerformClick()
                       Assert.Equal({"S56-00013", "CY56-0007", "FN56-0003"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SeventyFivePercentViewShowsTheUsersSpecimensWaitingForApproval()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button2.PerformClick()
                       Assert.Equal({"FN56-0003"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub HundredPercentViewByReceiveDate()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Button3 and Button5 list the same three finished specimens; here by
                       ' receive date, in the next test by report time, and the two S56 rows swap
                       ' between the two orders.
                       page.Button3.PerformClick()
                       Assert.Equal({"CY56-0007", "S56-00012", "S56-00013"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub HundredPercentViewByReportTime()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button5.PerformClick()
                       Assert.Equal({"CY56-0007", "S56-00013", "S56-00012"}, Column(page.ListView1, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub StatusPathologistAndColourOfEachRow()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' With both name boxes empty, the name search is relied on to list all six
                       ' of the user's specimens, covering every status.
                       page.Button17.PerformClick()
                       Assert.Equal({"S56-00012", "S56-00013", "CY56-0007", "FN56-0003", "S56-00020", "S56-00021"}, Column(page.ListView1, 0))
                       ' Finished rows show the report link text, a pathologist and a green status
                       ' cell; the others show a percentage, no pathologist and white.
                       Assert.Equal({"View Report", "View Report", "View Report", "75%", "0%", "50%"}, Column(page.ListView1, 3))
                       Assert.Equal({"Dr. Anan Wongsa", "Dr. Anan Wongsa", "Dr. Kanya Srisuk", "", "", ""}, Column(page.ListView1, 8))
                       Assert.Equal({"Green", "Green", "Green", "White", "White", "White"},
                                    page.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(6).BackColor.Name).ToArray())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ViewResultOpensTheReportPage()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button3.PerformClick()
                       SelectRow(page.ListView1, "S56-00012")
                       ' Answering closes the html_view dialog with Cancel and returns it; Single
                       ' fails if the menu opened no dialog or more than one.
                       Dim shown As List(Of Form) = Answering(Sub() page.ดผลToolStripMenuItem.PerformClick())
                       Assert.Equal(Web() & ReportPage & "S56-00012&suser=somchai", CType(shown.Single(), html_view).e_url)
                   End Sub)
    End Sub

    <Fact>
    Public Sub SpecialStainListOpensTheOrderPage()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button2.PerformClick()
                       SelectRow(page.ListView1, "FN56-0003")
                       ' Same html_view, but the address is the order path with spno rather than
                       ' the report page with labno.
                       Dim shown As List(Of Form) = Answering(Sub() page.รายการยอมพเศษToolStripMenuItem.PerformClick())
                       Assert.Equal(Web() & "syrinor_system/order/view.php?spno=FN56-0003&suser=somchai", CType(shown.Single(), html_view).e_url)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CreateWordFileFillsTheTemplateFromTheWebService()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button3.PerformClick()
                       SelectRow(page.ListView1, "S56-00012")
                       page.CheckBox1.Checked = True
                       ' An empty result means making the file raised no message box; the document
                       ' must then hold the detail values and all three result sections.
                       Assert.Empty(Answering(Sub() page.สรางFileMSWordToolStripMenuItem.PerformClick()))
                       Dim document As String = File.ReadAllText(Exported("S56-00012"))
                       For Each part In {"Mr. John  Carter", "Male", "45", "HN1001", "Dr. Preecha Dee", "Surgical Pathology Report", "15/01/2556", "20/1/2556", "400",
                                         "Appendix, appendectomy: acute suppurative appendicitis", "Received in formalin an appendix, 6.5 cm long.", "Sections show transmural neutrophilic infiltration."}
                           Assert.Contains(part, document)
                       Next
                       Assert.Equal("Generate MS-Word File Finish", page.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub BorrowSlidesOpensTheSlideRequestPage()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button3.PerformClick()
                       SelectRow(page.ListView1, "CY56-0007")
                       ' Slide borrowing uses a path under a different system folder from the
                       ' report and order pages.
                       Dim shown As List(Of Form) = Answering(Sub() page.ยมSlideToolStripMenuItem.PerformClick())
                       Assert.Equal(Web() & "dravovel_system/req_slide.php?spno=CY56-0007&suser=somchai", CType(shown.Single(), html_view).e_url)
                   End Sub)
    End Sub

    <Fact>
    Public Sub OpenExportFolderStartsTheFileManagerOnIt()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Button1 starts the file manager as a separate process; Started finds it
                       ' through /proc, and it is killed so it does not outlive the test.
                       page.Button1.PerformClick()
                       ' Mono hands the arguments on as a shell would: the backslashes are gone, and the run folder links that name to the export folder.
                       Dim explorer As Integer() = Nothing
                       WaitFor(Function()
                                   explorer = Started("explorer.exe", "C:dravovel_proe-dravovel_printfile")
                                   Return explorer.Length > 0
                               End Function)
                       Diagnostics.Process.GetProcessById(explorer(0)).Kill()
                   End Sub)
    End Sub

    <Fact>
    Public Sub AboutProgramShowsTheScreenDialog()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       Dim shown As List(Of Form) = Answering(Sub() page.AboutProgramToolStripMenuItem.PerformClick())
                       Assert.Contains("WindowsApplication1", CType(shown.Single(), screen).Label1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LabWebsiteOpensItsAddress()
        OnUiThread(Sub()
                       ' Not wrapped in Answering: this menu shows html_view without a dialog, as
                       ' a ShowDialog would block here with nothing to answer it, so the window is
                       ' found among the open forms.
                       Open().SYRINORcomToolStripMenuItem.PerformClick()
                       Assert.Equal("http://www.lab-portal.example", Application.OpenForms.OfType(Of html_view).Single().e_url)
                   End Sub)
    End Sub

    <Fact>
    Public Sub MemberZoneOpensTheSignInPage()
        OnUiThread(Sub()
                       Open().SYRINORMemberZoneToolStripMenuItem.PerformClick()
                       Assert.Equal(Web() & "syrinor_system/login/login.php", Application.OpenForms.OfType(Of html_view).Single().e_url)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DiagnosisSearchFindsTheUsersSpecimensOfEveryTableAndCountsThem()
        OnUiThread(Sub()
                       ' The search spans every table of the user's locations and counts hits in
                       ' Label6; repeating it with the same dates but narrower text keeps only the
                       ' specimen whose diagnosis holds both.
                       Dim page As mainpage = SearchCarcinoma()
                       Assert.Equal({"S56-00013", "CY56-0007"}, Column(page.ListView4, 0))
                       Assert.Equal("ค้นพบทั้งหมดจำนวน 2 ราย", page.Label6.Text)
                       page.TextBox1.Text = "ER+"
                       page.Button4.PerformClick()
                       Assert.Equal({"S56-00013"}, Column(page.ListView4, 0))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Bounds are typed year-month-day like the receive dates and span a whole year, so only the
    ''' search text decides the hits.
    ''' </summary>
    Private Function SearchCarcinoma() As mainpage
        Dim page As mainpage = OpenStat()
        page.TextBox1.Text = "carcinoma"
        page.TextBox3.Text = "2556-01-01"
        page.TextBox4.Text = "2556-12-31"
        page.Button4.PerformClick()
        Return page
    End Function

    Private Function OpenStat() As mainpage
        Dim page As mainpage = Open()
        page.TabControl1.SelectedTab = page.TabPage3
        Return page
    End Function

    <Fact>
    Public Sub SelectedRowShowsTheHistoryOfItsHn()
        OnUiThread(Sub()
                       Dim page As mainpage = SearchCarcinoma()
                       ' By SearchByHn this HN also has CY56-0007 and FN56-0003; only the finished
                       ' two are expected, in the newest-received-first order of the Button3 list.
                       SelectRow(page.ListView4, "S56-00013")
                       Assert.Equal({"CY56-0007", "S56-00013"}, Column(page.ListView5, 0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub HtmlAndWordFromTheStatLists()
        OnUiThread(Sub()
                       Dim page As mainpage = SearchCarcinoma()
                       SelectRow(page.ListView4, "S56-00013")
                       SelectRow(page.ListView5, "CY56-0007")
                       ' Two of the four items open report dialogs for the selected row of each
                       ' list, in that order, and two write Word files without any dialog.
                       Dim shown As List(Of Form) = Answering(Sub()
                                                                  page.ToolStripMenuItem1.PerformClick()
                                                                  page.ToolStripMenuItem2.PerformClick()
                                                                  page.ToolStripMenuItem3.PerformClick()
                                                                  page.ToolStripMenuItem4.PerformClick()
                                                              End Sub)
                       Assert.Equal({Web() & ReportPage & "S56-00013&suser=somchai", Web() & ReportPage & "CY56-0007&suser=somchai"}, shown.Cast(Of html_view).Select(Function(h) h.e_url).ToArray())
                       Assert.Contains("invasive ductal carcinoma", File.ReadAllText(Exported("S56-00013")))
                       ' The heading follows the table: the CY file carries the cytology heading
                       ' where the S56 file carries the surgical one.
                       Assert.Contains("Cytological Report", File.ReadAllText(Exported("CY56-0007")))
                       Assert.Contains("metastatic carcinoma", File.ReadAllText(Exported("CY56-0007")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EndDateFollowsTheStartDate()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' Typing a start date copies it into the end date at once, with no button
                       ' pressed.
                       page.TextBox3.Text = "2556-03-01"
                       Assert.Equal("2556-03-01", page.TextBox4.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub BannerIsTheAdPageForTheUser()
        OnUiThread(Sub()
                       ' Built by hand rather than with Open, so the browser recorder is in place
                       ' before Show; after Open the banner's navigation would already be missed.
                       NewRunFolder()
                       WEB_PATH = Web()
                       E_USERNAME = "somchai"
                       Dim page As New mainpage
                       Dim urls As List(Of String) = Navigations.Watch(page.WebBrowser1)
                       page.Show()
                       Assert.Equal({Web() & "ad/index.php?staff=somchai"}, urls)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheProgram()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' A non-modal html_view is left open first, so the wait checks that closing
                       ' the main window closes the other windows too.
                       page.SYRINORMemberZoneToolStripMenuItem.PerformClick()
                       page.Close()
                       WaitFor(Function() Application.OpenForms.Count = 0)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ResultNotOutYetSaysSoAndOpensNothing()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' FN56-0003 is not finished, so the report menu and the Word menu must each
                       ' show the not-out-yet message box and nothing else.
                       page.Button2.PerformClick()
                       SelectRow(page.ListView1, "FN56-0003")
                       Dim shown As List(Of Form) = Answering(Sub()
                                                                  page.ดผลToolStripMenuItem.PerformClick()
                                                                  page.สรางFileMSWordToolStripMenuItem.PerformClick()
                                                              End Sub)
                       Assert.Equal({"ผลยังไม่ออก", "ผลยังไม่ออก"}, shown.Select(AddressOf Said).ToArray())
                       Assert.False(File.Exists(Exported("FN56-0003")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub WrongDateInDiagnosisSearchSaysDateFormatErrorAndSearchesNothing()
        OnUiThread(Sub()
                       Dim page As mainpage = OpenStat()
                       ' A month of 13 and non-date text are each rejected with the same message,
                       ' one per click.
                       page.TextBox3.Text = "2556-13-01"
                       Dim shown As List(Of Form) = Answering(Sub() page.Button4.PerformClick())
                       page.TextBox3.Text = "2556-01-01"
                       page.TextBox4.Text = "not a date"
                       shown.AddRange(Answering(Sub() page.Button4.PerformClick()))
                       Assert.Equal({"Date format Error", "Date format Error"}, shown.Select(AddressOf Said).ToArray())
                       ' TextBox5 staying empty is taken as the sign that neither click ran a
                       ' search.
                       Assert.Equal("", page.TextBox5.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub WordFileMadeAgainOnlyWhenTheUserSaysYes()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       page.Button3.PerformClick()
                       SelectRow(page.ListView1, "S56-00012")
                       ' A file already at the export path makes the Word menu ask first; No keeps
                       ' the old content, Yes writes the document again.
                       File.WriteAllText(Exported("S56-00012"), "made before")
                       Dim shown As List(Of Form) = Answering(Sub() page.สรางFileMSWordToolStripMenuItem.PerformClick(), DialogResult.No)
                       Assert.Equal("File นี้เคยสร้างมาก่อนแล้ว คุุณต้องการสร้างซ้ำหรือไม่", Said(shown.Single()))
                       Assert.Equal("made before", File.ReadAllText(Exported("S56-00012")))
                       Answering(Sub() page.สรางFileMSWordToolStripMenuItem.PerformClick(), DialogResult.Yes)
                       Assert.Contains("Mr. John  Carter", File.ReadAllText(Exported("S56-00012")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SpNoThatLeavesTheExportFolderIsRefused()
        OnUiThread(Sub()
                       Dim page As mainpage = Open()
                       ' A number that climbs out of the export folder through ".." must throw
                       ' ArgumentException rather than reach a file outside it.
                       Assert.Throws(Of ArgumentException)(Sub() page.find_file_in_floder("../../S56-00012"))
                   End Sub)
    End Sub
End Class
