' A stand-in for the eQSL.cc web site, which can't be reached here: it serves one user's inbox,
' read from an ADIF file, through the pages that eQSLShow's ClasseQslConnect calls, on 127.0.0.1.
'
'   mono eQslStandIn.exe PORT USER PASSWORD INBOX.adi

''' <summary>
''' The eQSL.cc stand-in: DownloadInBox.cfm, the ADIF files it builds, GeteQSL.cfm and the card
''' images it names. Any other address answers 404.
''' </summary>
Module StandIn

    Private User As String
    Private Password As String
    Private Inbox As List(Of Dictionary(Of String, String))
    ''' <summary>Folder of the ADIF files built by DownloadInBox.cfm.</summary>
    Private Downloads As String
    ''' <summary>Card image name given by GeteQSL.cfm to its QSO.</summary>
    Private Images As New Dictionary(Of String, Dictionary(Of String, String))

    Sub Main(ByVal args() As String)

        User = args(1)
        Password = args(2)
        Inbox = ReadAdif(File.ReadAllText(args(3)))
        Downloads = Path.Combine(Path.GetTempPath(), "eqsl-stand-in-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Downloads)

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("eQSL.cc stand-in on http://127.0.0.1:" & args(0) & "/ for " & User & ", " & Inbox.Count & " QSOs")

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Serve(context.Request, context.Response)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop

    End Sub

    Private Sub Serve(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse)

        Dim address As String = request.Url.AbsolutePath
        Dim name As String = Path.GetFileName(address)

        Console.WriteLine(request.HttpMethod & " " & address)

        If address = "/qslcard/DownloadInBox.cfm" Then
            Send(response, Encoding.UTF8.GetBytes(DownloadInBox(request.QueryString)), "text/html")
        ElseIf address = "/qslcard/downloadedfiles/" & name AndAlso File.Exists(Path.Combine(Downloads, name)) Then
            Send(response, File.ReadAllBytes(Path.Combine(Downloads, name)), "text/plain")
        ElseIf address = "/qslcard/GeteQSL.cfm" Then
            Send(response, Encoding.UTF8.GetBytes(GeteQsl(request.QueryString)), "text/html")
        ElseIf address = "/CFFileServlet/_cf_image/" & name AndAlso Images.ContainsKey(Path.GetFileNameWithoutExtension(name)) Then
            Send(response, DrawCard(Images(Path.GetFileNameWithoutExtension(name))), "image/png")
        Else
            response.StatusCode = 404
        End If

    End Sub

    Private Sub Send(ByVal response As HttpListenerResponse, ByVal body() As Byte, ByVal type As String)
        response.ContentType = type
        response.ContentLength64 = body.Length
        response.OutputStream.Write(body, 0, body.Length)
    End Sub

    Private Function Page(ByVal body As String) As String
        Return "<HTML><BODY>" & vbCrLf & body & vbCrLf & "</BODY></HTML>"
    End Function

    ''' <summary>
    ''' Builds an ADIF file of the inbox QSOs in the period (all without one), of one QTH nickname
    ''' when one is asked, and answers a page linking it.
    ''' </summary>
    Private Function DownloadInBox(ByVal query As Specialized.NameValueCollection) As String

        Dim low As Date = Date.MinValue
        Dim high As Date = Date.MaxValue
        Dim nickname As String = query("QTHNickname")
        Dim adif As New StringBuilder

        ' Only the one account given on the command line is accepted, while eQSL.cc serves the
        ' inbox of any registered user.
        If query("UserName") <> User Or query("Password") <> Password Then Return Page("Error: No such Username/Password found")

        Try
            If query("LimitDateLo") IsNot Nothing Then low = Date.ParseExact(query("LimitDateLo"), "MM/dd/yyyy", CultureInfo.InvariantCulture)
            If query("LimitDateHi") IsNot Nothing Then high = Date.ParseExact(query("LimitDateHi"), "MM/dd/yyyy", CultureInfo.InvariantCulture)
        Catch ex As FormatException
            Return Page("Error: LimitDateLo and LimitDateHi must be MM/DD/YYYY")
        End Try

        adif.AppendLine("ADIF inbox of " & User & " from the eQSL.cc stand-in")
        adif.AppendLine(Field("PROGRAMID", "eQslStandIn"))
        adif.AppendLine("<EOH>")

        For Each qso As Dictionary(Of String, String) In Inbox
            Dim day As Date = Date.ParseExact(qso("QSO_DATE"), "yyyyMMdd", CultureInfo.InvariantCulture)
            Dim qth As String = If(qso.ContainsKey("APP_EQSL_QTH_NICKNAME"), qso("APP_EQSL_QTH_NICKNAME"), String.Empty)

            If day >= low And day <= high And (nickname Is Nothing OrElse nickname = qth) Then
                ' Each record carries only call, date, four-digit start time, band and mode; the
                ' site's own inbox download also holds fields such as RST_SENT.
                adif.AppendLine(Field("CALL", qso("CALL")) & Field("QSO_DATE", qso("QSO_DATE")) & Field("TIME_ON", qso("TIME_ON").Substring(0, 4)) &
                                Field("BAND", qso("BAND")) & Field("MODE", qso("MODE")) & "<EOR>")
            End If
        Next

        Dim name As String = Guid.NewGuid().ToString("N") & ".adi"
        File.WriteAllText(Path.Combine(Downloads, name), adif.ToString)

        Return Page("Your ADIF log file has been built: <A HREF=""downloadedfiles/" & name & """>.ADI file</A>")

    End Function

    ''' <summary>
    ''' Answers the page of one QSO's card: its image path, or an error when the inbox has no such QSO.
    ''' </summary>
    Private Function GeteQsl(ByVal query As Specialized.NameValueCollection) As String

        If query("Username") <> User Or query("Password") <> Password Then Return Page("Error: No such Username/Password found")

        For Each qso As Dictionary(Of String, String) In Inbox
            If String.Equals(qso("CALL"), query("CallsignFrom"), StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(qso("BAND"), query("QSOBand"), StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(qso("MODE"), query("QSOMode"), StringComparison.OrdinalIgnoreCase) AndAlso
               qso("QSO_DATE") = query("QSOYear") & query("QSOMonth") & query("QSODay") AndAlso
               qso("TIME_ON").Substring(0, 4) = query("QSOHour") & query("QSOMinute") Then

                Dim name As String = Guid.NewGuid().ToString("N")
                Images(name) = qso
                Return Page("<IMG SRC=""/CFFileServlet/_cf_image/" & name & ".PNG"" ALT=""eQSL"">")
            End If
        Next

        Return Page("Error: No match on Username/Callsign/Band/Mode/Date")

    End Function

    ''' <summary>Draws a card showing the QSO, as a PNG file.</summary>
    Private Function DrawCard(ByVal qso As Dictionary(Of String, String)) As Byte()

        Dim day As String = qso("QSO_DATE")
        ' The card is drawn here from the QSO's own fields on a plain background, not from the
        ' design its sender uploaded, which is what eQSL.cc shows.
        Dim card As New Bitmap(528, 336)

        Using g As Graphics = Graphics.FromImage(card)
            g.Clear(Color.Ivory)
            g.DrawRectangle(Pens.DarkBlue, 8, 8, 511, 319)
            Using big As New Font(FontFamily.GenericSansSerif, 36, FontStyle.Bold), small As New Font(FontFamily.GenericSansSerif, 16)
                g.DrawString(qso("CALL"), big, Brushes.DarkBlue, 30, 40)
                g.DrawString("to " & User, small, Brushes.Black, 30, 120)
                g.DrawString(day.Substring(0, 4) & "/" & day.Substring(4, 2) & "/" & day.Substring(6, 2) & "  " & qso("TIME_ON").Substring(0, 4) & " UTC", small, Brushes.Black, 30, 180)
                g.DrawString(qso("BAND") & "  " & qso("MODE"), small, Brushes.Black, 30, 220)
            End Using
        End Using

        Using png As New MemoryStream
            card.Save(png, Imaging.ImageFormat.Png)
            card.Dispose()
            Return png.ToArray()
        End Using

    End Function

    Private Function Field(ByVal name As String, ByVal value As String) As String
        Return "<" & name & ":" & value.Length & ">" & value
    End Function

    ''' <summary>
    ''' Reads the records of an ADIF text, each a field name (upper-case) to value; the header,
    ''' up to &lt;EOH&gt;, is passed over.
    ''' </summary>
    Private Function ReadAdif(ByVal text As String) As List(Of Dictionary(Of String, String))

        Dim records As New List(Of Dictionary(Of String, String))
        Dim record As New Dictionary(Of String, String)
        Dim header As Integer = text.IndexOf("<EOH>", StringComparison.OrdinalIgnoreCase)
        Dim i As Integer = If(header < 0, 0, header + 5)

        Do
            Dim open As Integer = text.IndexOf("<"c, i)
            If open < 0 Then Exit Do
            Dim close As Integer = text.IndexOf(">"c, open)
            Dim tag() As String = text.Substring(open + 1, close - open - 1).Split(":"c)
            i = close + 1

            If tag(0).ToUpper = "EOR" Then
                records.Add(record)
                record = New Dictionary(Of String, String)
            ElseIf tag.Length > 1 Then
                record(tag(0).ToUpper) = text.Substring(i, CInt(tag(1)))
                i += CInt(tag(1))
            End If
        Loop

        Return records

    End Function

End Module
