Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions


Public Class ClasseQslConnect

    ''' <summary>
    ''' Asks the inbox-download page for an ADIF export, finds the generated file's path in the
    ''' returned page, and saves that file as eQslAdif.txt under PathService. It returns "OK" or a
    ''' message, so callers must compare the result with "OK".
    ''' </summary>
    Function GetFileAdif(ByVal userName As String, ByVal userPassword As String, ByVal sPeriod As String, ByVal ePeriod As String) As String
        Dim strFinal As String = String.Empty
        Dim urlAdifFile As String = String.Empty
        Dim urlDownloadSite As String = String.Empty
        Dim textLine As String = String.Empty
        Dim strFile As StreamReader = Nothing
        Dim webc As New WebClient
        Dim reg_text As New Regex("downloadedfiles/.*?.adi")

        ' Date limits are added as query parameters only when they are given, and empty strings
        ' leave the period unbounded.
        If Not sPeriod = "" Then sPeriod = "&LimitDateLo=" & sPeriod
        If Not ePeriod = "" Then ePeriod = "&LimitDateHi=" & ePeriod

        Try
            '<url_download_site>
            'https://www.eqsl.cc/qslcard/DownloadInBox.cfm?UserName=<user_name>&Password=<user_pass>
            '</url_download_site>
            If userName = String.Empty Or userPassword = String.Empty Then
                Return "Error, check user name or password for eQsl.cc"
            End If

            ' A non-empty userMultiple selects one QTH nickname of the account through the
            ' QTHNickname parameter.
            If Not userMultiple = "" Then
                urlDownloadSite = urleQsl & "/qslcard/DownloadInBox.cfm?&UserName=" & userName & "&Password=" & userPassword & "&QTHNickname=" & userMultiple & sPeriod & ePeriod
            Else
                urlDownloadSite = urleQsl & "/qslcard/DownloadInBox.cfm?&UserName=" & userName & "&Password=" & userPassword & sPeriod & ePeriod
            End If

            strFile = New StreamReader(webc.OpenRead(urlDownloadSite))
            ' The lazy pattern takes the first "downloadedfiles/…adi" path in the page, and
            ' Match.ToString returns an empty string when nothing matches.
            textLine = reg_text.Match(strFile.ReadToEnd()).ToString
            ' Closed once read: the error return below would leave its connection taken, and two
            ' taken connections make the next download wait until it times out.
            strFile.Close()

            If textLine = String.Empty Then
                Return "Error to download file Adif from eQsl.cc, check period date"
            End If

            urlAdifFile = urleQsl & "/qslcard/" & textLine
            ' DownloadFile replaces any earlier eQslAdif.txt at that path.
            webc.DownloadFile(urlAdifFile, PathService & "\eQslAdif.txt")

        Catch ex As WebException
            ' Only WebException is caught here. After the message is shown, the application is
            ' asked to exit, yet the message text is still returned to the caller.
            Dim strerror As String = "Unhandled error: " & Environment.NewLine
            strerror = strerror & ex.Message
            MessageBox.Show(strerror, "ERROR from ClasseQslConnect")
            Application.Exit()
            Return strerror
        End Try

        Return "OK"

    End Function

    ''' <summary>
    ''' Asks the site's GeteQSL page for the card of the one QSO that pathFile describes. It returns
    ''' the absolute image URL, or an empty string after showing a message.
    ''' </summary>
    Function GetLinkeQsl(ByVal user As String, ByVal pass As String, ByVal pathFile As String) As String

        Dim strBase As String = urleQsl & "/qslcard/GeteQSL.cfm?Username=" & user & "&Password=" & pass
        Dim requestUrl As HttpWebRequest = Nothing
        Dim responseHttp As HttpWebResponse = Nothing
        Dim ReadString As String = String.Empty
        Dim CompleteUrlEqsl As String = String.Empty
        Dim strFile As StreamReader = Nothing
        Dim eQslLink As String = String.Empty
        Dim resError As String = String.Empty
        Dim nameSplit() As String = Nothing

        Dim link_reg As New Regex("/((.*?)).PNG")
        Dim text_reg_Error As New Regex("(?<=(\u0032*Error:)).*")

        Try
            If user = String.Empty Or pass = String.Empty Then
                MessageBox.Show("User name or password is not set, execute menù Setup > Options", "ERROR from GetLinkeQsl")
                Return String.Empty
            End If

            ' pathFile must have the Call_Date_Time_Band_Mode.ext form built by
            ' ClassADIF.ParseFile. For example, "XX0XX'P_20200315_1430_20M_SSB.PNG" gives call
            ' XX0XX/P, band 20M, mode SSB, year 2020, month 03, day 15, hour 14 and minute 30.
            ' Fewer than five parts, or date and time parts that are too short, raise exceptions
            ' that this method does not catch.
            nameSplit = pathFile.Split("_"c)
            nameSplit(0) = Replace(nameSplit(0), "'", "/")


            CompleteUrlEqsl = strBase & "&CallsignFrom=" & nameSplit(0) & "&QSOBand=" & nameSplit(3)
            ' The mode is the text before the last ".", which drops the extension.
            CompleteUrlEqsl &= "&QSOMode=" & nameSplit(4).Substring(0, nameSplit(4).LastIndexOf("."))
            CompleteUrlEqsl &= "&QSOYear=" & nameSplit(1).Substring(0, 4)
            CompleteUrlEqsl &= "&QSOMonth=" & nameSplit(1).Substring(4, 2)
            CompleteUrlEqsl &= "&QSODay=" & nameSplit(1).Substring(6, 2)
            CompleteUrlEqsl &= "&QSOHour=" & nameSplit(2).Substring(0, 2)
            CompleteUrlEqsl &= "&QSOMinute=" & nameSplit(2).Substring(2, 2)

            requestUrl = WebRequest.Create(CompleteUrlEqsl)
            responseHttp = requestUrl.GetResponse()
            strFile = New StreamReader(responseHttp.GetResponseStream(), Text.Encoding.UTF8)


            ReadString = strFile.ReadToEnd()
            ' The lookbehind makes the match the rest of the line after "Error:", and any such
            ' text is shown before the lookup stops.
            resError = text_reg_Error.Match(ReadString).ToString

            If resError <> String.Empty Then
                MessageBox.Show(resError, "ERROR FROM SITE EQSL.CC")
                Return String.Empty
            End If


            ' The pattern takes the first path running from a "/" up to "PNG". With no match,
            ' Match.ToString is empty, so eQslLink equals urleQsl alone, which the next test
            ' catches.
            eQslLink = urleQsl & link_reg.Match(ReadString).ToString

            If eQslLink = urleQsl Then
                MessageBox.Show("No connect to eQSlcc or file image eQsl not found.", "ERROR FROM ClasseLinkConnect")
                Return String.Empty
            End If

        Catch ex As WebException
            MessageBox.Show(ex.Message, "ERROR FROM ClasseQslConnect")
            Return String.Empty
        Finally
            ' Closing the response releases its connection on every path out of the Try, whether
            ' early return, failure or success.
            If Not responseHttp Is Nothing Then
                responseHttp.Close()
            End If
        End Try

        Return eQslLink

    End Function

    ''' <summary>
    ''' Gets the image URL through GetLinkeQsl and downloads the image to pathSave followed by
    ''' nameFile. It returns "OK", or an empty string otherwise.
    ''' </summary>
    Function GeteQslImage(ByVal user As String, ByVal pass As String, ByVal nameFile As String, ByVal pathSave As String) As String
        Dim webC As New WebClient
        Dim strError As String = String.Empty
        Dim urlEqsl As String = String.Empty

        If user = String.Empty Or pass = String.Empty Then
            MessageBox.Show("User name or password is not set, execute menù Setup > Options", "ERROR from GetLinkeQsl")
            Return String.Empty
        End If

        ' pathSave is joined to nameFile by plain concatenation, so it must end with a path
        ' separator.
        If Not IO.Directory.Exists(pathSave) Then
            MessageBox.Show("Destination path not exist.", "ERROR from GeteQslImage")
            Return String.Empty
        End If

        ' The lookup receives the name with "/" restored, while the file is saved under nameFile
        ' as given, with "'" kept.
        urlEqsl = GetLinkeQsl(user, pass, Replace(nameFile, "'", "/"))

        Try
            ' An empty URL means GetLinkeQsl has already shown why, and control then falls through
            ' to the second message below.
            If Not urlEqsl = String.Empty Then
                webC.DownloadFile(urlEqsl, pathSave & nameFile)
                Return "OK"
            End If
        Catch ex As WebException
            strError = ex.Message & vbCrLf
            strError &= "File image " & urlEqsl & " not found," & vbCrLf
            strError &= "related to the QSO " & nameFile
            MessageBox.Show(strError, "ERROR FROM ClasseQslConnect")
            Return String.Empty
        End Try


        ' This point is reached only when no image URL was obtained.
        strError = "Error load remote server:" & Environment.NewLine
        strError &= "Name file eQsl: " & nameFile & Environment.NewLine
        strError &= "Check file Document/eQslShow/LogError.txt"
        MessageBox.Show(strError, "ERROR from GeteQslImage")
        Return String.Empty

    End Function

End Class
