Imports Word = Microsoft.Office.Interop.Word


''' <summary>
''' Main form. It shows the signed-in user's profile and runs specimen searches against web
''' services. Each search's XML reply is written to one shared temp file and then reloaded. Results
''' appear in several grids, and Word reports can be built for finished specimens. Every search URL
''' carries the location codes that findlocation loads at startup, so findlocation must run before
''' any search.
''' </summary>
Public Class mainpage
    ''' <summary>
    ''' Holds up to five location codes for the user, filled in order by findlocation from the first
    ''' five location elements. Codes that are never filled stay Nothing and concatenate as empty
    ''' text, so a user with three codes sends "&amp;lo4=&amp;lo5=" at the end of every query. The
    ''' codes are appended to URLs as stored, without escaping.
    ''' </summary>
    Dim lo1 As String
    Dim lo2 As String
    Dim lo3 As String
    Dim lo4 As String
    Dim lo5 As String

    ''' <summary>
    ''' Closing this form ends the whole application. Application.Exit raises FormClosing again with
    ''' ApplicationExitCall as the reason, and the check stops that second pass from calling Exit
    ''' once more.
    ''' </summary>
    Private Sub mainpage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    ''' <summary>
    ''' Fills the profile grid from the login globals, then loads the location codes before anything
    ''' can query. ListView3 needs at least four rows, each with a second column, or these
    ''' assignments throw.
    ''' </summary>
    Private Sub mainpage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ListView3.Items(0).SubItems(1).Text = E_USERNAME
        ListView3.Items(1).SubItems(1).Text = E_NAME
        ListView3.Items(2).SubItems(1).Text = E_SGROUP
        ListView3.Items(3).SubItems(1).Text = E_LOCATION
        findlocation(E_USERNAME)
        ' Receive dates load on the first timer tick rather than here. The tick arrives through
        ' the message loop, so the form is already on screen when that web call runs.
        Timer1.Start()

        ' Setting TextBox3 fires its TextChanged handler, which copies the value into TextBox4.
        ' Both boxes start at today's date, converted to text in the current culture's format.
        TextBox3.Text = Date.Today
        TextBox4.Text = Date.Today
        ' The embedded browser shows a page keyed by the staff user name, which is appended
        ' without escaping.
        WebBrowser1.Navigate(WEB_PATH & "ad/index.php?staff=" & E_USERNAME)
    End Sub

    ''' <summary>
    ''' Queries the location service for a user and streams the reply. It keeps the text of the
    ''' first five location elements in lo1 to lo5 and the first five hosname elements in the
    ''' profile grid's location row. The two counters advance independently, so locations and
    ''' hospital names need not alternate in the reply. The function has no return type and returns
    ''' Nothing.
    ''' </summary>
    Public Function findlocation(ByVal username As String)
        Dim create As New create_xml_file

        Dim hosname1 As String
        Dim hosname2 As String
        Dim hosname3 As String
        Dim hosname4 As String
        Dim hosname5 As String
        ' create_file receives the service URL. The reader below opens the fixed temp file that
        ' every query in this form overwrites and then reloads right after its own create_file
        ' call, so queries must not overlap.
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_find_location.php?username=" & username)
        Dim MyXmlTextReader2 As System.Xml.XmlReader = System.Xml.XmlReader.Create("C:\dravovel_pro\tmp_xml.xml")
        Dim Index As Integer = 0
        Dim Index2 As Integer = 0
        While (MyXmlTextReader2.Read())

            ' The node is an XML element.
            If MyXmlTextReader2.IsStartElement() Then
                If MyXmlTextReader2.Name = "location" Then
                    ' Read moves from the start tag onto its content, whose Value is the element's
                    ' text. An empty element gives an empty string and still advances the counter.
                    If MyXmlTextReader2.Read() Then

                        ' Only counters 0 to 4 have a slot. For example, with seven location
                        ' elements the first five are stored and the sixth and seventh are counted
                        ' but dropped.
                        Select Case Index
                            Case 0
                                lo1 = MyXmlTextReader2.Value.Trim
                            Case 1
                                lo2 = MyXmlTextReader2.Value.Trim
                            Case 2
                                lo3 = MyXmlTextReader2.Value.Trim
                            Case 3
                                lo4 = MyXmlTextReader2.Value.Trim
                            Case 4
                                lo5 = MyXmlTextReader2.Value.Trim

                        End Select
                        Index = Index + 1
                    End If

                ElseIf MyXmlTextReader2.Name = "hosname" Then
                    If MyXmlTextReader2.Read() Then

                        ' Same scheme as the locations: the first five hosname values are kept in
                        ' reply order and the rest are ignored.
                        Select Case Index2
                            Case 0
                                hosname1 = MyXmlTextReader2.Value.Trim
                            Case 1
                                hosname2 = MyXmlTextReader2.Value.Trim
                            Case 2
                                hosname3 = MyXmlTextReader2.Value.Trim
                            Case 3
                                hosname4 = MyXmlTextReader2.Value.Trim
                            Case 4
                                hosname5 = MyXmlTextReader2.Value.Trim
                        End Select
                        Index2 = Index2 + 1
                    End If

                Else

                End If
            End If

        End While
        ' Closing the reader releases the temp file before the next query overwrites it.
        MyXmlTextReader2.Close()

        ' Hospital names go into subitems 2 to 6 of the fourth profile row, so that row needs
        ' seven subitems in the designer. With fewer than five names, the remaining variables stay
        ' Nothing.
        ListView3.Items(3).SubItems(2).Text = hosname1
        ListView3.Items(3).SubItems(3).Text = hosname2
        ListView3.Items(3).SubItems(4).Text = hosname3
        ListView3.Items(3).SubItems(5).Text = hosname4
        ListView3.Items(3).SubItems(6).Text = hosname5
    End Function

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' Runs the name search and fills ListView1.
        show_search_spno1()
    End Sub
    ''' <summary>
    ''' Searches specimens by patient first name and surname within the user's locations, then
    ''' refills ListView1. The two name fields are escaped with Uri.EscapeDataString, while the
    ''' location codes are sent as stored. No value is set, so the Boolean result is always False.
    ''' </summary>
    Function show_search_spno1() As Boolean
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_spname_spsurname.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&sp_patname=" & Uri.EscapeDataString(txtName.Text) & "&sp_patsurname=" & Uri.EscapeDataString(txSurname.Text))

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        ' With no resolver, loading the reply does not fetch any external DTD or entity it
        ' references.
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            ' Each item must contain spno, fname1, fname2, fname3, hosname, status, recievedate,
            ' reporttime, charge and hn children. SelectSingleNode returns Nothing for a missing
            ' child, and reading InnerText then throws, which stops the fill partway. The path
            ' pat/item matches only when the root element is pat; otherwise the loop runs zero
            ' times and the grid stays empty. pathologist is reset for each item so a pending row
            ' never inherits the previous row's name.
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            ' Name parts are joined with one space between the first two and two spaces before the
            ' third.
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            ' Raw status codes become display text: waiting_gross gives 0%, waiting_tape gives
            ' 50%, waiting_prove gives 75%, and both reported and printed give "View Report". Any
            ' other code is shown as received. color and every report menu handler test the exact
            ' text "View Report", so changing it here breaks both.
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                ' The pathologist child is read only for finished rows, so only those items need
                ' it.
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ' Column order is fixed: 0 specimen number, 1 full name, 2 hospital, 3 status, 4
            ' receive date, 5 report time, 6 charge, 7 HN, 8 pathologist. The Word, report and
            ' history handlers read columns 0, 1, 3, 6, 7 and 8 by index.
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))

        Next


        ' Colouring runs after all rows are added because it walks the current item list.
        Call color()
    End Function
    ''' <summary>
    ''' Lists specimens received on one date, taken from the receive-date list. It uses the same XML
    ''' layout, status mapping and column order as the name search.
    ''' </summary>
    Function show_search_by_recieveDate(ByVal ddate As String) As Boolean
        ListView1.Items.Clear()
        Dim pathologist As String
        Dim objfunc As New ClassFunction
        Dim recievedate_txt As Date
        Dim recievedate_tdate As String
        ' Assigning the text to a Date converts it with the current culture. Text that does not
        ' parse throws InvalidCastException, which stops the search before any request is sent.
        recievedate_txt = ddate
        objfunc.changDateFormat(recievedate_txt)
        recievedate_tdate = objfunc.tdate
        Dim create As New create_xml_file

        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        ' The date goes into the URL exactly as given, not escaped.
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_recievedate.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&recievedate=" & ddate)

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Function
    ''' <summary>
    ''' Lists specimens from a fixed endpoint that takes only the location codes, so no user input
    ''' changes the request. Parsing, mapping and colouring match the name search.
    ''' </summary>
    Function show_search_by_dstatus()
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_dstatus_waitingprove.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5)

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Function
    ''' <summary>
    ''' Fills ListView2 with receive dates from the grouped endpoint, adding one trimmed item per
    ''' recievedate element. It does not clear ListView2 first, so each call appends; it runs from
    ''' the first timer tick.
    ''' </summary>
    Function show_recieve_date() As Boolean
        Dim create As New create_xml_file
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_recievedate_group.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5)
        Dim MyXmlTextReader2 As System.Xml.XmlReader = System.Xml.XmlReader.Create("C:\dravovel_pro\tmp_xml.xml")
        Dim Index As Integer = 0
        Dim Index2 As Integer = 0
        While (MyXmlTextReader2.Read())

            ' The node is an XML element.
            If MyXmlTextReader2.IsStartElement() Then
                If MyXmlTextReader2.Name = "recievedate" Then
                    ' Read steps onto the element's text so that Value holds the date string.
                    If MyXmlTextReader2.Read() Then

                        ListView2.Items.Add(MyXmlTextReader2.Value.Trim)


                    End If

                Else

                End If
            End If
        End While
        MyXmlTextReader2.Close()

    End Function
    ''' <summary>
    ''' Works like show_recieve_date against the grouped_all endpoint, but clears ListView2 first,
    ''' so repeated calls replace the list instead of appending to it.
    ''' </summary>
    Function show_recieve_date_all() As Boolean
        ListView2.Items.Clear()
        Dim create As New create_xml_file
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_recievedate_group_all.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5)
        Dim MyXmlTextReader2 As System.Xml.XmlReader = System.Xml.XmlReader.Create("C:\dravovel_pro\tmp_xml.xml")
        Dim Index As Integer = 0
        Dim Index2 As Integer = 0
        While (MyXmlTextReader2.Read())

            ' The node is an XML element.
            If MyXmlTextReader2.IsStartElement() Then
                If MyXmlTextReader2.Name = "recievedate" Then
                    If MyXmlTextReader2.Read() Then

                        ' Each date becomes a single-column item, and the double-click handler
                        ' reads it back from subitem 0.
                        ListView2.Items.Add(MyXmlTextReader2.Value.Trim)


                    End If

                Else

                End If
            End If
        End While
        MyXmlTextReader2.Close()


    End Function

    ''' <summary>
    ''' Colours rows by status: green background with white text for "View Report", and white
    ''' background with black text otherwise, such as a 75% row. The optional parameter shadows the
    ''' form's ListView1. Passing nothing colours ListView1; passing ListView5 colours the history
    ''' grid. Only subitems 0 to 6 are styled, so each row needs at least seven subitems.
    ''' </summary>
    Function color(Optional ByVal ListView1 As ListView = Nothing)
        If ListView1 Is Nothing Then ListView1 = Me.ListView1
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).SubItems(3).Text = "View Report" Then
                ' While UseItemStyleForSubItems is on, the item's own colours apply to every
                ' subitem and the per-subitem colours set below would not show.
                ListView1.Items(i).UseItemStyleForSubItems = False
                ListView1.Items(i).SubItems(0).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(1).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(2).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(3).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(4).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(5).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(6).BackColor = System.Drawing.Color.Green
                ListView1.Items(i).SubItems(0).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(1).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(2).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(3).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(4).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(5).ForeColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(6).ForeColor = System.Drawing.Color.White

            Else
                ' The else branch also resets colours, so a row switched from "View Report" to
                ' another status cannot keep green cells.
                ListView1.Items(i).UseItemStyleForSubItems = False
                ListView1.Items(i).SubItems(0).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(1).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(2).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(3).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(4).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(5).BackColor = System.Drawing.Color.White
                ListView1.Items(i).SubItems(6).BackColor = System.Drawing.Color.White
                ListView1.Items(i).UseItemStyleForSubItems = False
                ListView1.Items(i).SubItems(0).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(1).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(2).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(3).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(4).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(5).ForeColor = System.Drawing.Color.Black
                ListView1.Items(i).SubItems(6).ForeColor = System.Drawing.Color.Black

            End If

        Next
    End Function

    ''' <summary>
    ''' The timer stops before loading, so the tick fires only once even if the load takes longer
    ''' than the interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        show_recieve_date()
    End Sub

    ''' <summary>
    ''' Runs the date search for each selected date. Each call clears ListView1, so with several
    ''' dates selected only the last date's rows remain.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        Dim i As Integer
        For i = 0 To ListView2.Items.Count - 1
            If ListView2.Items(i).Selected Then
                show_search_by_recieveDate(ListView2.Items(i).SubItems(0).Text)
            End If

        Next
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Runs the fixed-endpoint status search into ListView1.
        show_search_by_dstatus()
    End Sub

    ''' <summary>
    ''' Lists specimens from the finish endpoint for the user's locations. Request building,
    ''' parsing, status mapping and colouring repeat the name search.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        ' Only location codes are sent, so the result depends on the user's locations alone.
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_dstatus_finish.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5)

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Sub

    ''' <summary>
    ''' Looks up the specimen number typed in TextBox2, escaped, and shows matches with the shared
    ''' mapping and colouring.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_spno.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&spno=" & Uri.EscapeDataString(TextBox2.Text))

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Sub

    ''' <summary>
    ''' Looks up by the HN in txtHN, escaped, with the same mapping and colouring.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_hn.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&hn=" & Uri.EscapeDataString(txtHN.Text))

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Sub

    ''' <summary>
    ''' Opens the report page for each selected ListView1 row whose status is "View Report". Other
    ''' selected rows get a message instead. Each report opens as a modal dialog, so with several
    ''' rows selected the dialogs appear one after another.
    ''' </summary>
    Private Sub ดผลToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ดผลToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                If ListView1.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    Dim url As String
                    ' The specimen number and user name are appended unescaped.
                    url = WEB_PATH & "syrinor_system/result/kks_report.php?labno=" & ListView1.Items(i).SubItems(0).Text & "&suser=" & E_USERNAME


                    Dim html As New html_view
                    html.e_url = url
                    html.ShowDialog(Me)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the order view page for each selected row as a modal dialog, whatever the row's
    ''' status.
    ''' </summary>
    Private Sub รายการยอมพเศษToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles รายการยอมพเศษToolStripMenuItem.Click

        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                Dim url As String
                url = WEB_PATH & "syrinor_system/order/view.php?spno=" & ListView1.Items(i).SubItems(0).Text & "&suser=" & E_USERNAME


                Dim html As New html_view
                html.e_url = url
                html.ShowDialog(Me)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the slide request page for each selected row as a modal dialog, whatever the row's
    ''' status.
    ''' </summary>
    Private Sub ยมSlideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ยมSlideToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                Dim url As String
                url = WEB_PATH & "dravovel_system/req_slide.php?spno=" & ListView1.Items(i).SubItems(0).Text & "&suser=" & E_USERNAME


                Dim html As New html_view
                html.e_url = url
                html.ShowDialog(Me)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills a Word template through bookmarks and saves it as the specimen's .doc in the print
    ''' folder. The receive date is rebuilt in day/month/year order. The report date is parsed and
    ''' 543 is added to its year. An unparsable report date shows a message and returns before Word
    ''' is started.
    ''' </summary>
    Function func_genword(ByVal patname As String, ByVal sex As String, ByVal age As String, ByVal hospital As String, ByVal hn As String, ByVal spno As String, ByVal recieve_date As String, ByVal reported_date As String, ByVal physician As String, ByVal pathologist As String, ByVal sp_type As String, ByVal charge As String, ByVal diag As String, ByVal macro As String, ByVal micro As String)

        Me.Enabled = True
        Dim cut_txt As New class_cut_txt
        Dim app As Word.Application
        Dim reportday As String
        Dim reportmonth As String
        Dim reportyear As String
        ' Wrapping the date in stars gives its first and last parts a marker on each side. Year,
        ' month and day can then each be cut between two markers, in that order, with the working
        ' string shortened after each cut.
        Dim temp As String = "*" & recieve_date & "*"


        reportyear = cut_txt.findDataBetween("*", "-", temp)
        temp = "*" & cut_txt.searchData_after(temp, "-")
        reportmonth = cut_txt.findDataBetween("*", "-", temp)


        temp = cut_txt.searchData_after(temp, "*")
        reportday = cut_txt.findDataBetween("-", "*", temp)

        ' Val keeps only the leading digits of the year piece, and an empty piece becomes 0.
        recieve_date = reportday & "/" & reportmonth & "/" & (Val(reportyear))

        Dim tmp_reportdate As Date
        Try
            ' CDate throws on an empty or non-date value, and the catch turns that into the
            ' not-ready message.
            tmp_reportdate = CDate(reported_date)
        Catch ex As Exception
            MessageBox.Show("ผลการตรวจยังไม่ออก กรุณาติดต่อ DRAVOVEL")
            Exit Function
        End Try



        ' Parts are not zero-padded: 5 March 2020 becomes 5/3/2563.
        Dim report_date As String = tmp_reportdate.Day & "/" & tmp_reportdate.Month & "/" & (tmp_reportdate.Year + 543)
        ' A dot is written in place of an empty HN or physician.
        If hn = "" Then
            hn = "."
        End If
        If physician = "" Then
            physician = "."
        End If
        Dim abb_pathologist As String
        Dim format_pathologist As String
        format_pathologist = pathologist.Replace(" ", "")
        ' Substring(0, 1) throws ArgumentOutOfRangeException when the pathologist name is empty or
        ' only spaces, which stops the report before Word starts.
        abb_pathologist = format_pathologist.Substring(0, 1)
        Dim Tmp As String
        Tmp = "C:\dravovel_pro\dravovel3.doc"
        ' The save path is computed before Word starts. A specimen number that resolves outside
        ' the print folder therefore throws here, with no Word instance open.
        Dim save_path As String = print_file_path(spno)


        ' Creates a new late-bound Word instance and opens the fixed template path.
        app = CreateObject("Word.Application")

        app.Documents.Open(Tmp)


        'name
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="name")
        ' Each pair of calls moves the selection to a named bookmark in the template and types the
        ' value there. Every jump targets a bookmark by name, so the pairs can be reordered
        ' freely.
        app.Selection.TypeText(patname)
        'sex
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="sex")
        app.Selection.TypeText(sex)
        'age
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="age")
        app.Selection.TypeText(age)
        'clinic
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="hosclinic")
        app.Selection.TypeText(hospital)

        'physician
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="physician")
        app.Selection.TypeText(physician)

        'Pathonumber
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="spno")
        app.Selection.TypeText(spno)

        'sp_type
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="sptype")
        app.Selection.TypeText(sp_type)

        'recieve_date
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="recievedate")
        ' recieve_date now holds the rebuilt day/month/year text, not the form it arrived in.
        app.Selection.TypeText(recieve_date)

        'reported_date
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="reportdate")
        app.Selection.TypeText(report_date)
        'hn
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="hosno")
        app.Selection.TypeText(hn)

        'charge
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="charge")
        app.Selection.TypeText(charge)

        'diag
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="diag")
        app.Selection.TypeText(diag)

        'Macro
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="macro")
        app.Selection.TypeText(macro)

        'MicroScope
        app.Selection.GoTo(What:=Word.WdGoToItem.wdGoToBookmark, Name:="micro")
        app.Selection.TypeText(micro)

        ' Word is made visible, then the document is saved to the print path, closed, and Word
        ' quits, so a successful run leaves no instance behind.
        app.Visible = True
        app.ActiveDocument.SaveAs(save_path)
        app.Documents.Close()
        app.Quit()
        ' The title change is the only completion signal the user sees.
        Me.Enabled = True
        Me.Text = "Generate MS-Word File Finish"
        Me.Refresh()

    End Function
    ''' <summary>
    ''' Builds the inputs for func_genword. It picks the report title and result table from the
    ''' specimen code's first letter and fetches the result text online. It then cuts out the
    ''' diagnosis, macroscopic and microscopic sections and looks up patient details through
    ''' class_spno.
    ''' </summary>
    Function Create_Word_data_online(ByVal sp_code As String, ByVal fullname As String, ByVal chage As String, ByVal pathologist As String)
        Dim sp_type As String
        Dim Temp_result_table As String
        Dim abbre_sp_type As String
        ' Example: "S24-10" gives S, the surgical title and table "S24"; "FN24-3" gives F and
        ' table "FN24"; "CY24-7" gives C and table "CY24". Any other first letter leaves title and
        ' table as Nothing. A code shorter than its prefix length throws in Substring.
        abbre_sp_type = sp_code.Substring(0, 1).ToUpper
        Select Case abbre_sp_type
            Case "S"
                sp_type = "Surgical Pathology Report"
                Temp_result_table = sp_code.Substring(0, 3)
            Case "C"
                sp_type = "Cytological Report"
                Temp_result_table = sp_code.Substring(0, 4)
            Case "F"
                sp_type = "Fine Needle Aspiration Cytology Report"
                Temp_result_table = sp_code.Substring(0, 4)

        End Select

        Dim recieve_date As String
        Dim reported_date As String
        Dim diag As String
        Dim macro As String
        Dim micro As String
        Dim spno As String
        Dim sex As String
        Dim age As String
        Dim hn As String
        Dim hospital As String
        Dim charge As String
        Dim temp_result As String
        Dim physician As String
        Dim pathologist_name As String
        Dim cut_txt As New class_cut_txt

        temp_result = find_result_online(sp_code, Temp_result_table)
        ' The local named spno receives the full name and is passed as patname, while sp_code
        ' fills the spno bookmark.
        spno = fullname
        charge = chage

        ' Only the text between the macro tags is kept. The three headings must appear in the
        ' order diagnosis, macroscopic, microscopic. Diagnosis is cut between the first two
        ' headings, macroscopic between the last two, and microscopic is everything after the
        ' last.
        temp_result = cut_txt.findDataBetween("<macro>", "</macro>", temp_result)
        diag = cut_txt.findDataBetween("Pathological Diagnosis:", "Macroscopic examination:", temp_result)
        macro = cut_txt.findDataBetween("Macroscopic examination:", "Microscopic examination:", temp_result)
        micro = cut_txt.searchData_after(temp_result, "Microscopic examination:")

        ' HTML markup is stripped from each section before it is typed into Word.
        diag = cut_txt.stripHTML(diag)
        macro = cut_txt.stripHTML(macro)
        micro = cut_txt.stripHTML(micro)
        pathologist_name = pathologist

        Dim class_spno As New class_spno
        ' find_spno_detail fills the e_ fields read next; the receive and report dates come from
        ' here, not from the grid row.
        class_spno.find_spno_detail(sp_code)
        sex = class_spno.e_sp_sex
        age = class_spno.e_age
        hn = class_spno.e_sp_hn
        hospital = class_spno.e_hosname
        recieve_date = class_spno.e_sp_recievedate
        reported_date = class_spno.e_prove_time
        physician = class_spno.e_physician
        func_genword(spno, sex, age, hospital, hn, sp_code, recieve_date, reported_date, physician, pathologist_name, sp_type, charge, diag, macro, micro)
    End Function
    ''' <summary>
    ''' Fetches the result text for a specimen from the given table. Both values go into the URL
    ''' unescaped, and the text is returned as read.
    ''' </summary>
    Function find_result_online(ByVal sp_code As String, ByVal table_name As String) As String
        Dim tmp As String
        Dim readweb As New read_web_html
        tmp = readweb.readweb(WEB_PATH & "syrinor_system/webservice/web_ser_result_spno.php?spno=" & sp_code & "&tablename=" & table_name)

        Return tmp
    End Function
    ''' <summary>
    ''' Builds Word reports for the selected ListView1 rows, and rows that are not ready get a
    ''' message. If the file already exists, the user chooses whether to delete and rebuild it;
    ''' answering No leaves it untouched. When CheckBox1 is ticked, the saved file is opened with
    ''' its associated program.
    ''' </summary>
    Private Sub สรางFileMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles สรางFileMSWordToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                If ListView1.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    ' The existence check uses print_file_path, the same path func_genword saves
                    ' to.
                    If Me.find_file_in_floder(ListView1.Items(i).SubItems(0).Text) = True Then
                        If MessageBox.Show("File นี้เคยสร้างมาก่อนแล้ว คุุณต้องการสร้างซ้ำหรือไม่", "Duplicate File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            ' The old file is deleted before rebuilding, so the save writes a
                            ' fresh file.
                            Call del_file(ListView1.Items(i).SubItems(0).Text)
                            Create_Word_data_online(ListView1.Items(i).SubItems(0).Text, ListView1.Items(i).SubItems(1).Text, ListView1.Items(i).SubItems(6).Text, ListView1.Items(i).SubItems(8).Text)
                            If CheckBox1.Checked = True Then
                                System.Diagnostics.Process.Start(print_file_path(ListView1.Items(i).SubItems(0).Text))
                            End If
                        End If
                    Else
                        Create_Word_data_online(ListView1.Items(i).SubItems(0).Text, ListView1.Items(i).SubItems(1).Text, ListView1.Items(i).SubItems(6).Text, ListView1.Items(i).SubItems(8).Text)
                        If CheckBox1.Checked = True Then
                            ' In the new-file branch a failure to open the document is swallowed,
                            ' while the rebuild branch does not catch it.
                            Try
                                System.Diagnostics.Process.Start(print_file_path(ListView1.Items(i).SubItems(0).Text))
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens Explorer at the fixed print folder.
        System.Diagnostics.Process.Start("explorer.exe", "C:\dravovel_pro\e-dravovel_printfile")
    End Sub

    ''' <summary>
    ''' Maps a specimen number to its .doc path inside the print folder. Both paths are normalised
    ''' with GetFullPath, and the result must start with the folder path, compared
    ''' case-insensitively. Example: "S24-1" gives the folder plus S24-1.doc. "..\x" resolves above
    ''' the folder and throws ArgumentException, and so does a rooted value, which Path.Combine
    ''' returns as is.
    ''' </summary>
    Private Function print_file_path(ByVal spno As String) As String
        Dim baseDir As String = System.IO.Path.GetFullPath("C:\dravovel_pro\e-dravovel_printfile\")
        Dim fullPath As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(baseDir, spno & ".doc"))
        If Not fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
            Throw New ArgumentException("Invalid specimen number: " & spno)
        End If
        Return fullPath
    End Function

    ''' <summary>
    ''' Returns True only when the report file for the specimen exists in the print folder.
    ''' </summary>
    Function find_file_in_floder(ByVal spno As String) As Boolean
        Dim strFile As String = print_file_path(spno)
        Dim fi As New System.IO.FileInfo(strFile)
        If fi.Exists = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes the report file; FileInfo.Delete does nothing when the file is absent.
    ''' </summary>
    Function del_file(ByVal spno As String)

        Dim strFile As String = print_file_path(spno)
        Dim fi As New System.IO.FileInfo(strFile)
        fi.Delete()
    End Function

    ''' <summary>
    ''' Opens a fixed external page in a non-modal viewer.
    ''' </summary>
    Private Sub SYRINORcomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SYRINORcomToolStripMenuItem.Click
        Dim url As String
        url = "http://www.lab-portal.example"


        Dim html As New html_view
        html.e_url = url
        html.Show()
    End Sub

    ''' <summary>
    ''' Shows the about screen modally.
    ''' </summary>
    Private Sub AboutProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutProgramToolStripMenuItem.Click
        Dim my_screen As New screen
        my_screen.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the member login page in a non-modal viewer.
    ''' </summary>
    Private Sub SYRINORMemberZoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SYRINORMemberZoneToolStripMenuItem.Click
        Dim url As String
        url = WEB_PATH & "syrinor_system/login/login.php"


        Dim html As New html_view
        html.e_url = url
        html.Show()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub




    ''' <summary>
    ''' Searches diagnosis results across three tables between two dates and shows the total count.
    ''' Both dates must parse. If either fails, a message appears and the handler stops, leaving
    ''' ListView4 already cleared.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ListView4.Items.Clear()
        Dim datetime1 As DateTime
        Dim datetime2 As DateTime
        Dim showdate1 As String
        Dim showdate2 As String
        Try
            datetime1 = CDate(TextBox3.Text)
        Catch ex As Exception
            MessageBox.Show("Date format Error")
            Exit Sub
        End Try

        Try
            datetime2 = CDate(TextBox4.Text)
        Catch ex As Exception
            MessageBox.Show("Date format Error")
            Exit Sub
        End Try

        ' changDateFormat leaves its converted text in tdate, which is read right after each call,
        ' so each call and its read must stay paired.
        Dim objfunc As New ClassFunction
        objfunc.changDateFormat(datetime1)
        showdate1 = objfunc.tdate
        objfunc.changDateFormat(datetime2)
        showdate2 = objfunc.tdate
        Dim calyear As String
        calyear = CStr(datetime1.Year)
        ' The table suffix is the last two digits of the first date's year only: a year of 2024
        ' gives S24, FN24 and CY24. A range that crosses into another year still searches only the
        ' first year's tables.
        calyear = calyear.Substring(2, 2)
        ' search_diag_result does not clear ListView4, so the three calls accumulate rows and the
        ' label counts all of them.
        search_diag_result("S" & calyear, showdate1, showdate2)
        search_diag_result("FN" & calyear, showdate1, showdate2)
        search_diag_result("CY" & calyear, showdate1, showdate2)

        Label6.Text = "ค้นพบทั้งหมดจำนวน " & ListView4.Items.Count & " ราย"
    End Sub

    ''' <summary>
    ''' Runs one result search against a single table and appends rows to ListView4 using the shared
    ''' status mapping. Rows added here are not recoloured.
    ''' </summary>
    Function search_diag_result(ByVal table_search As String, ByVal date1 As String, ByVal date2 As String)
        Dim pathologist As String
        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        ' Only the search text is escaped; the table name and dates are sent as given.
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_result_search.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&search_txt=" & Uri.EscapeDataString(TextBox1.Text) & "&result_table=" & table_search & "&date1=" & date1 & "&date2=" & date2)
        ' TextBox5 shows the request URL with the search text unescaped, so it differs from the
        ' sent URL whenever the text contains spaces or symbols.
        TextBox5.Text = WEB_PATH & "syrinor_system/webservice/web_ser_result_search.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&search_txt=" & TextBox1.Text & "&result_table=" & table_search & "&date1=" & date1 & "&date2=" & date2
        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ' Columns match the other grids, so the ListView4 menu handlers and the history lookup
            ' read the same indexes.
            ListView4.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next
    End Function
    ''' <summary>
    ''' Returns the two-digit year suffix when both dates fall in the same year, after subtracting
    ''' 543. Otherwise, or when either date does not parse, it returns Nothing.
    ''' </summary>
    Function cal_year_search()
        Dim date1 As String
        Dim date2 As String
        date1 = TextBox3.Text
        date2 = TextBox4.Text
        Dim datetime1 As DateTime
        Dim datetime2 As DateTime
        Try
            datetime1 = CDate(date1)
        Catch ex As Exception
            MessageBox.Show("Date formation Error")
            Exit Function
        End Try
        Try
            datetime2 = CDate(date2)
        Catch ex As Exception
            MessageBox.Show("Date formation Error")
            Exit Function
        End Try
        Dim year1 As String
        Dim year2 As String
        Dim cal_total_year As Integer
        ' Example: a year of 2564 becomes 2021, stored as the text "2021". The subtraction below
        ' converts both texts back to numbers, and a difference of zero returns "21".
        year1 = datetime1.Year - 543
        year2 = datetime2.Year - 543
        cal_total_year = year2 - year1

        If cal_total_year = 0 Then
            Return year2.Substring(2, 2)
        End If
    End Function
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub


    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' The end date follows the start date after every edit, so a range needs TextBox4 changed
        ' after TextBox3.
        TextBox4.Text = TextBox3.Text
        Me.Refresh()
    End Sub



    ''' <summary>
    ''' Opens the report for selected ListView4 rows under the same rules as the ListView1 report
    ''' menu.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView4.Items.Count - 1
            If ListView4.Items(i).Selected Then
                If ListView4.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    Dim url As String
                    url = WEB_PATH & "syrinor_system/result/kks_report.php?labno=" & ListView4.Items(i).SubItems(0).Text & "&suser=" & E_USERNAME


                    Dim html As New html_view
                    html.e_url = url
                    html.ShowDialog(Me)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds Word reports for selected ListView4 rows with the same delete, rebuild and open flow
    ''' as the ListView1 version.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim i As Integer
        For i = 0 To ListView4.Items.Count - 1
            If ListView4.Items(i).Selected Then
                If ListView4.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    If Me.find_file_in_floder(ListView4.Items(i).SubItems(0).Text) = True Then
                        If MessageBox.Show("File นี้เคยสร้างมาก่อนแล้ว คุุณต้องการสร้างซ้ำหรือไม่", "Duplicate File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            Call del_file(ListView4.Items(i).SubItems(0).Text)
                            Create_Word_data_online(ListView4.Items(i).SubItems(0).Text, ListView4.Items(i).SubItems(1).Text, ListView4.Items(i).SubItems(6).Text, ListView4.Items(i).SubItems(8).Text)
                            If CheckBox1.Checked = True Then
                                System.Diagnostics.Process.Start(print_file_path(ListView4.Items(i).SubItems(0).Text))
                            End If
                        End If
                    Else
                        Create_Word_data_online(ListView4.Items(i).SubItems(0).Text, ListView4.Items(i).SubItems(1).Text, ListView4.Items(i).SubItems(6).Text, ListView4.Items(i).SubItems(8).Text)
                        If CheckBox1.Checked = True Then
                            Try
                                System.Diagnostics.Process.Start(print_file_path(ListView4.Items(i).SubItems(0).Text))
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists specimens from the finish_prove endpoint into ListView1 with the same mapping and
    ''' colouring.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ListView1.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim hn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_dstatus_finish_prove.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5)

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            hn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView1.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, hn, pathologist}))
        Next


        Call color()
    End Sub

    ''' <summary>
    ''' Loads the history for one HN into ListView5 and colours it by passing the grid to color.
    ''' Each row's HN goes into thn so the parameter hn keeps the value that was sent. The HN is
    ''' sent unescaped.
    ''' </summary>
    Function search_history_byHN(ByVal hn As String)
        ListView5.Items.Clear()
        Dim pathologist As String

        Dim create As New create_xml_file


        Dim status As String
        Dim hosname As String
        Dim fullname As String
        Dim recievedate As String
        Dim reporttime As String
        Dim spno As String
        Dim charge As String
        Dim thn As String
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_dstatus_finish_hn.php?lo1=" & lo1 & "&lo2=" & lo2 & "&lo3=" & lo3 & "&lo4=" & lo4 & "&lo5=" & lo5 & "&hn=" & hn)

        'indicate variable we will use to address my XML data source.
        Dim MyXMLDoc As System.Xml.XmlDocument
        MyXMLDoc = New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        'load MyXMLdoc (my XML data source)
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        'indicate variable for the collection of XML nodes I seek
        Dim MyNodes As System.Xml.XmlNodeList
        Dim Mynode As System.Xml.XmlNode
        'define collection of nodes I seek
        MyNodes = MyXMLDoc.SelectNodes("pat/item")
        'read node data and add to listview
        For Each Mynode In MyNodes
            pathologist = ""
            spno = Mynode.SelectSingleNode("spno").InnerText
            fullname = Mynode.SelectSingleNode("fname1").InnerText & " " & Mynode.SelectSingleNode("fname2").InnerText & "  " & Mynode.SelectSingleNode("fname3").InnerText
            hosname = Mynode.SelectSingleNode("hosname").InnerText
            status = Mynode.SelectSingleNode("status").InnerText
            recievedate = Mynode.SelectSingleNode("recievedate").InnerText
            reporttime = Mynode.SelectSingleNode("reporttime").InnerText
            charge = Mynode.SelectSingleNode("charge").InnerText
            thn = Mynode.SelectSingleNode("hn").InnerText
            If status = "waiting_gross" Then
                status = "0%"
            ElseIf status = "waiting_tape" Then
                status = "50%"
            ElseIf status = "waiting_prove" Then
                status = "75%"
            ElseIf status = "reported" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            ElseIf status = "printed" Then
                status = "View Report"
                pathologist = Mynode.SelectSingleNode("pathologist").InnerText
            Else


            End If
            ListView5.Items.Add(New ListViewItem(New String() {spno, fullname, hosname, status, recievedate, reporttime, charge, thn, pathologist}))

        Next


        Call color(ListView5)
    End Function

    ''' <summary>
    ''' Selecting a ListView4 row with a non-empty HN loads that patient's history. The event also
    ''' fires on deselection, when no row is selected and nothing runs. With several rows selected,
    ''' each one triggers its own query and the last one's rows remain.
    ''' </summary>
    Private Sub ListView4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.SelectedIndexChanged
        Dim i As Integer
        For i = 0 To ListView4.Items.Count - 1
            If ListView4.Items(i).Selected = True Then
                If ListView4.Items(i).SubItems(7).Text = "" Then

                Else
                    search_history_byHN(ListView4.Items(i).SubItems(7).Text)

                End If

            End If
        Next
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Reloads every receive date, replacing the current list.
        show_recieve_date_all()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the report for selected ListView5 rows; rows not ready get a message.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer
        For i = 0 To ListView5.Items.Count - 1
            If ListView5.Items(i).Selected Then
                If ListView5.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    Dim url As String
                    url = WEB_PATH & "syrinor_system/result/kks_report.php?labno=" & ListView5.Items(i).SubItems(0).Text & "&suser=" & E_USERNAME


                    Dim html As New html_view
                    html.e_url = url
                    html.ShowDialog(Me)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds Word reports for selected ListView5 rows with the same flow as the ListView1 version.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim i As Integer
        For i = 0 To ListView5.Items.Count - 1
            If ListView5.Items(i).Selected Then
                If ListView5.Items(i).SubItems(3).Text <> "View Report" Then
                    MessageBox.Show("ผลยังไม่ออก")
                Else


                    If Me.find_file_in_floder(ListView5.Items(i).SubItems(0).Text) = True Then
                        If MessageBox.Show("File นี้เคยสร้างมาก่อนแล้ว คุุณต้องการสร้างซ้ำหรือไม่", "Duplicate File", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            Call del_file(ListView5.Items(i).SubItems(0).Text)
                            Create_Word_data_online(ListView5.Items(i).SubItems(0).Text, ListView5.Items(i).SubItems(1).Text, ListView5.Items(i).SubItems(6).Text, ListView5.Items(i).SubItems(8).Text)
                            If CheckBox1.Checked = True Then
                                System.Diagnostics.Process.Start(print_file_path(ListView5.Items(i).SubItems(0).Text))
                            End If
                        End If
                    Else
                        Create_Word_data_online(ListView5.Items(i).SubItems(0).Text, ListView5.Items(i).SubItems(1).Text, ListView5.Items(i).SubItems(6).Text, ListView5.Items(i).SubItems(8).Text)
                        If CheckBox1.Checked = True Then
                            Try
                                System.Diagnostics.Process.Start(print_file_path(ListView5.Items(i).SubItems(0).Text))
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If
        Next
    End Sub


End Class
