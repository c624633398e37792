' Stand-in for the lab's web service (the PHP scripts under WEB_PATH), which can't be had here.
' It answers each script by its file name, computing the answer from the query string and data.xml.
' Usage: mono webservice.exe PORT   (listens on http://127.0.0.1:PORT/)
Public Module webservice
    Private data As XElement
    Private ReadOnly listFields As String() = {"spno", "fname1", "fname2", "fname3", "hosname", "status", "recievedate", "reporttime", "charge", "hn", "pathologist"}

    Sub Main(ByVal args() As String)
        Start(CInt(args(0)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub Start(ByVal port As Integer)
        data = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.xml"))
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim serving As New Threading.Thread(Sub() Serve(listener))
        serving.IsBackground = True
        serving.Start()
    End Sub

    Private Sub Serve(ByVal listener As Net.HttpListener)
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim contentType As String = "text/xml; charset=utf-8"
            Dim answer As String = Reply(IO.Path.GetFileName(context.Request.Url.AbsolutePath), context.Request.QueryString, contentType)
            If answer Is Nothing Then
                context.Response.StatusCode = 404
                answer = "Not Found"
            End If
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(answer)
            context.Response.ContentType = contentType
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Reply(ByVal script As String, ByVal q As Specialized.NameValueCollection, ByRef contentType As String) As String
        Dim mine = Specimens().Where(Function(s) {q("lo1"), q("lo2"), q("lo3"), q("lo4"), q("lo5")}.Contains(Field(s, "location")))
        Dim done = mine.Where(Function(s) Finished(s)).OrderByDescending(Function(s) Field(s, "recievedate"))
        Select Case script
            Case "web_ser_find_location.php"
                Return New XElement("pat", Locations(q("username")).Select(Function(code) New XElement("item", New XElement("location", code), New XElement("hosname", HospitalName(code))))).ToString
            Case "web_ser_spdata_spname_spsurname.php"
                Return Items(mine.Where(Function(s) Field(s, "fname2").Contains(q("sp_patname")) AndAlso Field(s, "fname3").Contains(q("sp_patsurname"))))
            Case "web_ser_spdata_spno.php"
                Return Items(mine.Where(Function(s) Field(s, "spno").Contains(q("spno"))))
            Case "web_ser_spdata_hn.php"
                Return Items(mine.Where(Function(s) Field(s, "hn") = q("hn")))
            Case "web_ser_spdata_recievedate.php"
                Return Items(mine.Where(Function(s) Field(s, "recievedate") = q("recievedate")))
            Case "web_ser_spdata_dstatus_waitingprove.php"
                Return Items(mine.Where(Function(s) Field(s, "status") = "waiting_prove"))
            Case "web_ser_spdata_dstatus_finish.php"
                Return Items(done)
            Case "web_ser_spdata_dstatus_finish_prove.php"
                Return Items(done.OrderByDescending(Function(s) Field(s, "reporttime")))
            Case "web_ser_spdata_dstatus_finish_hn.php"
                Return Items(done.Where(Function(s) Field(s, "hn") = q("hn")))
            Case "web_ser_result_search.php"
                Return Items(mine.Where(Function(s) Field(s, "spno").StartsWith(q("result_table")) AndAlso
                    String.CompareOrdinal(Field(s, "recievedate"), q("date1")) >= 0 AndAlso String.CompareOrdinal(Field(s, "recievedate"), q("date2")) <= 0 AndAlso
                    Field(s, "diag").IndexOf(q("search_txt"), StringComparison.OrdinalIgnoreCase) >= 0))
            Case "web_ser_spdata_recievedate_group.php"
                Return ReceiveDates(mine.Where(Function(s) Not Finished(s)))
            Case "web_ser_spdata_recievedate_group_all.php"
                Return ReceiveDates(mine)
            Case "web_ser_spdata_spno_detail.php"
                Return New XElement("pat", OfUser(q("suser"), q("spno")).Select(Function(s) New XElement("item",
                    {"sex", "age", "hn", "hosname", "recievedate", "physician"}.Select(Function(f) New XElement(f, Field(s, f))),
                    New XElement("prove_time", Field(s, "reporttime"))))).ToString
            Case "web_ser_result_spno.php"
                contentType = "text/plain; charset=utf-8"
                Return String.Concat(Specimens().Where(Function(s) Field(s, "spno") = q("spno") AndAlso Field(s, "spno").Split("-"c)(0) = q("tablename")).Select(Function(s) "<macro>Pathological Diagnosis: " & Field(s, "diag") &
                    " Macroscopic examination: " & Field(s, "macro") & " Microscopic examination: " & Field(s, "micro") & "</macro>"))
        End Select
        contentType = "text/html; charset=utf-8"
        Select Case script
            Case "kks_report.php"
                Return Page("Pathology report", OfUser(q("suser"), q("labno")).Where(Function(s) Finished(s)).Select(Function(s) Record(s) &
                    "<h3>Pathological Diagnosis</h3>" & Field(s, "diag") & "<h3>Macroscopic examination</h3>" & Field(s, "macro") &
                    "<h3>Microscopic examination</h3>" & Field(s, "micro") & "<p>Pathologist: " & Html(Field(s, "pathologist")) & "</p>"))
            Case "view.php"
                Return Page("Special stain orders", OfUser(q("suser"), q("spno")).Select(Function(s) Record(s) & "<p>No special stain ordered.</p>"))
            Case "req_slide.php"
                Return Page("Borrow slides and blocks", OfUser(q("suser"), q("spno")).Select(Function(s) Record(s) &
                    "<form method=""post""><label>Slides <input name=""slides""></label> <label>Blocks <input name=""blocks""></label> <input type=""submit"" value=""Request""></form>"))
            Case "login.php"
                Return Page("Member sign-in (stand-in)", {"<form method=""post""><input name=""username""> <input name=""password"" type=""password""> <input type=""submit"" value=""Sign in""></form>"})
            Case "index.php"
                Return Page("Banner (stand-in)", {"<p>Welcome, " & Html(q("staff")) & "</p>"})
        End Select
        Return Nothing
    End Function

    Private Function Specimens() As IEnumerable(Of XElement)
        Return data.Elements("specimen")
    End Function

    Private Function Field(ByVal s As XElement, ByVal name As String) As String
        If name = "hosname" Then
            Return HospitalName(Field(s, "location"))
        End If
        Return s.Element(name).Value
    End Function

    Private Function Finished(ByVal s As XElement) As Boolean
        Return Field(s, "status") = "reported" OrElse Field(s, "status") = "printed"
    End Function

    Private Function Locations(ByVal username As String) As String()
        Dim user = data.Elements("user").FirstOrDefault(Function(u) u.@username = username)
        If user Is Nothing Then
            Return {}
        End If
        Return user.@locations.Split(" "c)
    End Function

    Private Function HospitalName(ByVal code As String) As String
        Return data.Elements("hospital").Where(Function(h) h.@code = code).Select(Function(h) h.@name).FirstOrDefault()
    End Function

    Private Function OfUser(ByVal username As String, ByVal spno As String) As IEnumerable(Of XElement)
        Return Specimens().Where(Function(s) Field(s, "spno") = spno AndAlso Locations(username).Contains(Field(s, "location")))
    End Function

    Private Function Items(ByVal found As IEnumerable(Of XElement)) As String
        Return New XElement("pat", found.Select(Function(s) New XElement("item", listFields.Select(Function(f) New XElement(f, Field(s, f)))))).ToString
    End Function

    Private Function ReceiveDates(ByVal found As IEnumerable(Of XElement)) As String
        Return New XElement("pat", found.Select(Function(s) Field(s, "recievedate")).Distinct().OrderByDescending(Function(d) d).Select(Function(d) New XElement("recievedate", d))).ToString
    End Function

    Private Function Record(ByVal s As XElement) As String
        Return "<p>" & Html(Field(s, "spno") & " " & Field(s, "fname1") & " " & Field(s, "fname2") & " " & Field(s, "fname3") & ", HN " & Field(s, "hn") & ", " & Field(s, "hosname") & ", received " & Field(s, "recievedate")) & "</p>"
    End Function

    Private Function Html(ByVal text As String) As String
        Return Net.WebUtility.HtmlEncode(text)
    End Function

    Private Function Page(ByVal title As String, ByVal body As IEnumerable(Of String)) As String
        Dim content As String = String.Concat(body)
        If content = "" Then
            content = "<p>No such specimen.</p>"
        End If
        Return "<html><head><meta charset=""utf-8""><title>" & title & "</title></head><body><h2>" & title & "</h2>" & content & "</body></html>"
    End Function
End Module
