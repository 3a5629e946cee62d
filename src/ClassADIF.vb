Imports System.IO



Public Class ClassADIF

    ''' <summary>
    ''' Path of the last file picked in ImportFile; it stays empty until then and is read back
    ''' through FileName.
    ''' </summary>
    Dim NameFile As String

    ''' <summary>
    ''' Tag openings are stored without their length or "&gt;" so that ExtractField can find each
    ''' tag by prefix.
    ''' </summary>
    Dim aAdifFields As New ArrayList
    Dim dlgOpenFile As OpenFileDialog = New OpenFileDialog


    ''' <summary>
    ''' ParseFile picks entries by position, as the trailing index comments mark, so adding or
    ''' removing an entry before index 8 changes which tag it reads. It uses only uppercase entries
    ''' because it uppercases each record before searching.
    ''' </summary>
    Sub New()
        aAdifFields.Add("<QSO_DATE")    '0
        aAdifFields.Add("<TIME_ON")     '1
        aAdifFields.Add("<time_off")
        aAdifFields.Add("<BAND")        '3
        aAdifFields.Add("<freq")
        aAdifFields.Add("<MODE")        '5
        aAdifFields.Add("<rst_sent")
        aAdifFields.Add("<rst_rcvd")
        aAdifFields.Add("<CALL")        '8
        aAdifFields.Add("<name")
        aAdifFields.Add("<country")
        aAdifFields.Add("<CQZ")
        aAdifFields.Add("<IOTA")
        NameFile = String.Empty
    End Sub


    Sub ImportFile()

        Dim ofile As New OpenFileDialog
        ofile.InitialDirectory = My.Application.Info.DirectoryPath
        ofile.Filter = "ADIF files (*.adi)|*.adi"
        ofile.Multiselect = False
        ' The chosen path is stored before parsing, so FileName reports it even when ParseFile
        ' fails. ParseFile shows its own read errors, and this Catch handles what gets past it.
        If ofile.ShowDialog() = DialogResult.OK Then
            Try
                NameFile = ofile.FileName
                ParseFile(NameFile)
            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            Finally
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Turns each ADIF record into a key of the form Call_Date_Time_Band_Mode.PNG and merges new
    ''' keys into LogeQslcc. It then rewrites the whole dictionary to LogeQslcc.txt under
    ''' PathService, one "key;value" line per entry.
    ''' </summary>
    Sub ParseFile(ByVal FileAdif As String)

        Dim strFile As StreamReader = Nothing
        Dim strFileLogCC As StreamWriter = Nothing

        Dim ALogeQSL As New ArrayList

        Dim sLine As String = String.Empty
        Dim sHeadFile As String = String.Empty
        Dim sQso As String = String.Empty
        Dim Count As Integer = 0
        Dim start As Integer = 0
        Dim date_log As String = String.Empty
        Dim Csign As String = String.Empty
        Dim time_log As String = String.Empty
        Dim Band As String = String.Empty
        Dim dateTimeBand As String = String.Empty
        Dim Mode_log As String = String.Empty
        Dim keyDict As String = String.Empty
        Dim frLogeQSL As String = String.Empty

        Try

            strFile = New StreamReader(FileAdif)
            sLine = strFile.ReadLine()

            ' Read Header file Adif, the first line included. A file without "<EOH>" has no
            ' header: its records are read from the first line.
            While sLine IsNot Nothing
                ' Header lines are joined with no separator, and the loop stops at the first line
                ' ending in "<EOH>".
                sHeadFile &= sLine
                If (sLine.EndsWith("<EOH>")) Then
                    Exit While
                End If
                sLine = strFile.ReadLine()
            End While
            If sLine Is Nothing Then
                ' StreamReader reads ahead of its base stream, so its buffer must be discarded
                ' after the seek. Otherwise ReadLine would keep working from the stale end-of-file
                ' state.
                strFile.BaseStream.Seek(0, SeekOrigin.Begin)
                strFile.DiscardBufferedData()
            End If


            ' Read data. Cards already in the log keep their award data; the missing ones are
            ' added.

            sLine = strFile.ReadLine()
            While sLine IsNot Nothing

                ' Blank lines are skipped, and other lines are joined until one ends in "<EOR>",
                ' so a record may span several lines.
                If (sLine <> "") Then
                    sQso = sQso & sLine
                    If (sLine.EndsWith("<EOR>")) Then

                        ' Uppercasing the whole record lets the uppercase tag entries match
                        ' whatever case the file used, and makes every key part uppercase.
                        sQso = sQso.ToUpper

                        Csign = Me.ExtractField(sQso, aAdifFields.Item(8)) & "_"
                        ' "/" is swapped for "'" so the key holds no path separator, and
                        ' GetLinkeQsl swaps it back. For example, call XX0XX/P, date 20200315,
                        ' time 1430, band 20M and mode SSB give XX0XX'P_20200315_1430_20M_SSB.PNG.
                        Csign = Replace(Csign, "/", "'")
                        ' Extract Date
                        date_log = Me.ExtractField(sQso, aAdifFields.Item(0)).ToUpper & "_"
                        ' Extract time
                        time_log = Me.ExtractField(sQso, aAdifFields.Item(1)).ToUpper & "_"
                        ' Extract Band
                        Band = Me.ExtractField(sQso, aAdifFields.Item(3)).ToUpper & "_"
                        ' Extract Mode
                        Mode_log = Me.ExtractField(sQso, aAdifFields.Item(5)) & ".PNG"

                        keyDict = Csign & date_log & time_log & Band & Mode_log
                        If Not LogeQslcc.ContainsKey(keyDict) Then
                            ' The placeholder has five "*" fields, one for each field of the key.
                            LogeQslcc.Add(keyDict, "*_*_*_*_*")

                        End If
                        ' Resetting to Nothing starts the next record, because in VB Nothing &
                        ' text yields just the text.
                        sQso = Nothing
                    End If
                End If
                sLine = strFile.ReadLine()

            End While

            ' Deleting and recreating rewrites the file from the dictionary alone, so entries from
            ' earlier imports survive only while they are still in LogeQslcc.
            If (File.Exists(PathService & "\LogeQslcc.txt")) Then
                File.Delete(PathService & "\LogeQslcc.txt")
            End If
            strFileLogCC = File.CreateText(PathService & "\LogeQslcc.txt")

            For Each pair As KeyValuePair(Of String, String) In LogeQslcc
                strFileLogCC.WriteLine(pair.Key & ";" & pair.Value)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Both handles are closed whether or not parsing failed, and the writer is flushed
            ' first so its lines reach the file.
            If strFile IsNot Nothing Then
                strFile.Close()
            End If
            If strFileLogCC IsNot Nothing Then
                strFileLogCC.Flush()
                strFileLogCC.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Returns the value of the first tag that starts with field, read from after its "&gt;" up to
    ''' the next "&lt;". The declared length is not used, so a value containing "&lt;" is cut short.
    ''' Example: for record "&lt;CALL:5&gt;XX0XX&lt;EOR&gt;" and field "&lt;CALL", i=1,
    ''' str="CALL:5&gt;XX0XX&lt;EOR&gt;", j=8, k=13, and Mid(str, 8, 5) gives "XX0XX". A missing tag
    ''' gives "".
    ''' </summary>
    Function ExtractField(ByVal record As String, ByVal field As String) As String

        Dim str As String = Nothing
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0

        i = InStr(record, field)
        If i = 0 Then
            ExtractField = "" ' Se il campo non esiste
        Else
            str = Mid(record, i + 1)
            j = InStr(str, ">") + 1
            k = InStr(str, "<")
            ExtractField = Mid(str, j, k - j)
        End If


    End Function


    ReadOnly Property FileName() As String
        Get
            Return NameFile
        End Get
    End Property

    ''' <summary>
    ''' A new header is built on each read, and its timestamp is Now converted with the current
    ''' culture's format.
    ''' </summary>
    ReadOnly Property GetFileAdifHeader() As String
        Get
            Dim dataFileAdif As String = String.Empty
            Dim timeHead As String = String.Empty
            timeHead = Convert.ToString(Now)

            dataFileAdif = "#++" & vbCrLf
            dataFileAdif &= "#" & vbCrLf
            dataFileAdif &= "#   CALLSIGN HUNTER by zaldeRel" & vbCrLf
            dataFileAdif &= "#   http://www.callsignhunter.example" & vbCrLf
            dataFileAdif &= "#" & vbCrLf
            dataFileAdif &= "#  " & timeHead & vbCrLf
            dataFileAdif &= "#" & vbCrLf
            dataFileAdif &= "#--" & vbCrLf & vbCrLf

            ' The number in each tag is the character count of its value: 3 for "2.2", then 14 and
            ' 11 for the next two. Changing a value means updating its count.
            dataFileAdif &= "<ADIF_VERS:3>2.2" & vbCrLf
            dataFileAdif &= "<PROGRAMID:14>CallsignHunter" & vbCrLf
            dataFileAdif &= "<PROGRAMVERSION:11>Version 1.0" & vbCrLf
            dataFileAdif &= "<EOH>" & vbCrLf


            Return dataFileAdif
        End Get
    End Property


End Class
