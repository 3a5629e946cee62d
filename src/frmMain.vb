Imports System.IO
Imports System.Text
Imports System.Xml

Public Class frmMain

    Private eQsl As New ClasseQslConnect
    Private adif As New ClassADIF
    ''' <summary>
    ''' Upper-case card file names currently shown in the grid. When its Count equals
    ''' GetUpperBound(0) of the archive array, the filter handlers take it as unfiltered and match
    ''' against the whole archive.
    ''' </summary>
    Private lstSelecteQsl As New ArrayList

   

#Region "--- INIZIALIZE HERE ---"

 
    ''' <summary>
    ''' Load settings / init main form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'center this window
        Me.CenterToScreen()

        'This access to already created directory from the system administrator
        'Verify if exist Directory -> user path \ product name
        If Directory.Exists(Glob.UserPath & "\" & Application.ProductName & "\") = False Then
            ' PathService keeps a trailing backslash; the default card folder copied from it must
            ' end with "\" because LoadImage and the rename append file names to it directly.
            Directory.CreateDirectory(Glob.UserPath & "\" & Application.ProductName & "\")
            Glob.PathService = Glob.UserPath & "\" & Application.ProductName & "\"
        Else
            Glob.PathService = Glob.UserPath & "\" & Application.ProductName & "\"
        End If

        'Load States List
        Call InitStates()

        'Load Counties List
        Call InitCounties()
        ' InitCounties must run first: this raises cmbStateId_SelectedIndexChanged, which sets
        ' cmbCounties to index 0, and that empty row exists only once InitCounties added it.
        cmbStateId.SelectedIndex = 0

        Call Init()

    End Sub

    ''' <summary>
    ''' initialize directory and variables
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Init()

        Dim cont As Integer = 0
        Dim data() As String = Nothing
        Dim sKey As String = String.Empty
        Dim str As String = String.Empty

        Dim objReader As StreamReader

        'Ricavo dalle settings eq url e istanzio percorso password user e multiple user
        Glob.pathDireQsl = Settings.GetSetting("Path Directory eQSL")
        Glob.usereQsl = Settings.GetSetting("User eQSL")
        Glob.passwordeQsl = Settings.GetSetting("Password eQSL")
        Glob.userMultiple = Settings.GetSetting("Multiple")
        Dim url As String = Settings.GetSetting("Url eQSL")
        If url <> String.Empty Then Glob.urleQsl = url

        'Found directory if not exist set settings
        If Glob.pathDireQsl = String.Empty Then
            ' First run: the service folder becomes the card folder and nothing is loaded, so the
            ' grid stays empty until Init runs with a folder that holds cards.
            Settings.SetSetting("Path Directory eQSL", Glob.PathService)
            Glob.pathDireQsl = Glob.PathService
            Exit Sub
        End If

        'Load dir eQSL
        PopolateArrayListeQsl()

        'Load Dxcc list
        PopolateArrayListDxcc()

        'Importa tutti i possibili valori delle ComboBox su Filter e Award con la prima riga a vuoto'
        ComboBoxFill()

        'Carica GridQso e visualizza a schermo
        FillGrid()

        'Carico la listChange se esiste altrienti anche questa
        'la creo con tutti i possibili eQsl
        ' The file is read by the first run only: later runs keep the log in memory, where Save,
        ' Sync and Backup Load changed it since, and add the cards it lacks.
        If File.Exists(Glob.PathService & "\LogeQslcc.txt") And Glob.LogeQslcc.Count = 0 Then
            'carica la listChange
            objReader = System.IO.File.OpenText(Glob.PathService & "\LogeQslcc.txt")

            ' Each line is "file name;award data"; a line without ";" fails at data(1), and a
            ' repeated file name makes Add throw.
            While objReader.EndOfStream = False
                str = objReader.ReadLine
                data = str.Split(";")

                Glob.LogeQslcc.Add(data(0), data(1))

            End While

            objReader.Close()

            'list change not exist create this
        Else
            ' One entry with all award fields "*" per grid row the log lacks. AllowUserToAddRows
            ' is off, so RowCount counts only cards.
            For iRow = 0 To gridQso.RowCount - 1


                ' The key rebuilds the card file name from the grid cells; it must equal the
                ' upper-case name, ".PNG" included, or lookups in gridQso_SelectionChanged and
                ' btnSave_Click miss.
                sKey = sKey & gridQso(0, iRow).Value & "_"

                ' Grid date yyyy/mm/dd back to the yyyymmdd form of the file name.
                sKey = sKey & DateNotSeparated(gridQso(1, iRow).Value) & "_"

                sKey = sKey & gridQso(2, iRow).Value & "_"
                sKey = sKey & gridQso(3, iRow).Value & "_"
                sKey = sKey & gridQso(4, iRow).Value & ".PNG"

                ' Five fields State_County_Prefix_CQ_IOTA; "*" is the empty marker that
                ' gridQso_SelectionChanged reads back.
                If Not Glob.LogeQslcc.ContainsKey(sKey) Then Glob.LogeQslcc.Add(sKey, "*_*_*_*_*")

                sKey = String.Empty
            Next
        End If

        ' FillGrid already selected the first row before the log was loaded; moving the selection
        ' to row 1 and back raises SelectionChanged again, so the award fields come from the
        ' loaded log. Needs two rows or more.
        If gridQso.RowCount > 1 Then
            gridQso.Rows(1).Selected = True
            gridQso.Rows(0).Selected = True
        End If

        Me.ssLabel.Text = "Ready"

    End Sub

    ''' <summary>
    ''' Carica la lista degli stati USA dalle risorse
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitStates()

        ' Splitting on CR alone leaves the LF at the start of the next line; Trim removes it.
        ' Every element of the split, one after a trailing CR included, must contain ";" or
        ' data(1) fails.
        Dim lines() As String = My.Resources.UsaStateList.Split(ControlChars.Cr)
        Dim data() As String = Nothing

        'aggiungo riga vuota
        cmbStateId.Items.Add("")

        For i = 0 To lines.Count - 1
            data = lines(i).Split(";")

            Glob.dicStates.Add(data(0).Trim, data(1).Trim)
            ' Only the state code goes into the combo; the name is shown in lblUsaState.
            cmbStateId.Items.Add(data(0).Trim)
        Next

    End Sub

    ''' <summary>
    ''' Carica la lista delle contee USA dalle risorse
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitCounties()

        ' Keys are read as county, "_", state code: cmbStateId_SelectedIndexChanged lists the text
        ' before the first "_" of every key holding "_" plus the chosen code.
        Dim lines() As String = My.Resources.UsaCountiesList.Split(ControlChars.Cr)
        Dim data() As String = Nothing

        'aggiungo riga vuota
        cmbCounties.Items.Add("")

        For i = 0 To lines.Count - 1
            data = lines(i).Split(";")

            Glob.dicCounties.Add(data(0).Trim, data(1).Trim)
            Glob.TotalCounties += 1
        Next

    End Sub


#End Region

#Region "--- FORM CLICK EVENT ----"

    ''' <summary>
    ''' event from the windows form closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMain_FormClosing(ByVal sender As Object, _
                                   ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        Dim pair As KeyValuePair(Of String, String)
        Dim sw As StreamWriter = Nothing

        ' The file is replaced by the whole in-memory log, one "key;value" line per entry, the
        ' format Init and mnuBackupLoad split on ";".
        If File.Exists(Glob.PathService & "\LogeQslcc.txt") Then File.Delete(Glob.PathService & "\LogeQslcc.txt")

        sw = System.IO.File.CreateText(Glob.PathService & "\LogeQslcc.txt")

        For Each pair In Glob.LogeQslcc
            sw.WriteLine(pair.Key & ";" & pair.Value)
        Next
        sw.Flush()
        sw.Close()

        ' Closing the main window ends the program (My.Application shuts down after the main form
        ' closes); Application.Exit here would raise this event again, endlessly under Mono.

    End Sub

    ''' <summary>
    ''' clear filter and refill grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdReset_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles cmdReset.Click

        Dim cont As Integer = 0


        Me.Cursor = Cursors.WaitCursor

        gridQso.Rows.Clear()
        lstSelecteQsl.Clear()

        ' Column 5 of every archive row restores the full list, whose Count equals
        ' GetUpperBound(0), the unfiltered state the filter handlers test for.
        For cont = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
            lstSelecteQsl.Add(Glob.eQslArchiveListFields(cont, 5))
        Next

        ' Each reset raises its SelectedIndexChanged, which exits at index 0, so the grid is
        ' filled once below.
        cmbCall.SelectedIndex = 0
        cmbDate.SelectedIndex = 0
        cmbBand.SelectedIndex = 0
        cmbMode.SelectedIndex = 0
        cmbCountry.SelectedIndex = 0

        FillGrid()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' event change DataGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridQso_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridQso.SelectionChanged

        Dim str As String = String.Empty
        Dim data() As String = Nothing
        Dim call2Show As String = String.Empty

        Try
            str = str + gridQso.CurrentRow.Cells(0).Value & "_"
            str = str + DateNotSeparated(gridQso.CurrentRow.Cells(1).Value) & "_"
            str = str + gridQso.CurrentRow.Cells(2).Value & "_"
            str = str + gridQso.CurrentRow.Cells(3).Value & "_"
            str = str + gridQso.CurrentRow.Cells(4).Value & ".PNG"

            'Carica immagine in formato Pic
            Monitor.Image = LoadImage(Glob.pathDireQsl & str, True)

            'Trova e mostra Country
            callToCountry(gridQso.CurrentRow.Cells(0).Value)

            ' File names carry "'" where the callsign has "/", which a Windows file name cannot
            ' hold; the label and FindPrefix use the "/" form.
            call2Show = gridQso.CurrentRow.Cells(0).Value
            lblCall.Text = call2Show.Replace("'", "/")
            lblUsaState.Text = ""
            ' Assigning cmbStateId raises its handler, which refills cmbCounties, so the county
            ' can only be set after the state, as below.
            cmbStateId.SelectedIndex = 0

            'Se presente in LogeQslcc visualizzo qso gia salvato
            If Glob.LogeQslcc.ContainsKey(str) Then
                ' data(0) to data(4) are State, County, Prefix, CQ, IOTA as btnSave_Click writes
                ' them; a value holding "_" would shift the fields.
                data = Glob.LogeQslcc(str).Split("_")
                ' "*" is in neither list: the selection stays at the empty row, as .NET leaves it
                ' for an item not in the list (Mono would clear it).
                If cmbStateId.Items.Contains(data(0)) Then cmbStateId.SelectedItem = data(0)
                If cmbCounties.Items.Contains(data(1)) Then cmbCounties.SelectedItem = data(1)

                If data(2) <> "*" Then
                    txtPrefix.Text = data(2)
                Else
                    ' No saved prefix: derived from the shown callsign; it is stored only on Save.
                    txtPrefix.Text = FindPrefix(lblCall.Text)
                End If

                If data(3) <> "*" Then
                    txtCq.Text = data(3)
                Else
                    txtCq.Text = ""
                End If

                If data(4) <> "*" Then
                    txtIota.Text = data(4)
                Else
                    txtIota.Text = ""
                End If
            End If

            If Glob.dicStates.ContainsKey("_" & cmbStateId.SelectedItem.ToString.Trim) Then
                lblUsaState.Text = Glob.dicStates(cmbStateId.SelectedItem)
            End If
        Catch ex As Exception
            Dim msg As String = "Error message in gridQso_SelectionChanged" & vbNewLine
            msg = msg & ex.Message
            MessageBox.Show(msg, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' event combobox change call, fill dataGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCall_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCall.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lstFilter As ArrayList

        ' Index 0 is the empty row ("" sorts first in the sorted combo) and means no call filter.
        ' A full-length list means no other filter is active, so the call is matched exactly
        ' against column 0; otherwise the current list is narrowed, so filters add up.
        If cmbCall.SelectedIndex = 0 Then
            Exit Sub

        ElseIf lstSelecteQsl.Count = Glob.eQslArchiveListFields.GetUpperBound(0) Then

            lstSelecteQsl.Clear()
            For i = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                If Glob.eQslArchiveListFields(i, 0) = cmbCall.SelectedItem Then
                    lstSelecteQsl.Add(Glob.eQslArchiveListFields(i, 5))
                End If
            Next

        Else
            lstFilter = New ArrayList
            For i = 0 To lstSelecteQsl.Count - 1
                ' The call is the file name's text before its first "_".
                If lstSelecteQsl(i).ToString.StartsWith(cmbCall.SelectedItem & "_") = True Then
                    lstFilter.Add(lstSelecteQsl(i))
                End If
            Next
            lstSelecteQsl.Clear()

            lstSelecteQsl = CType(lstFilter.Clone(), ArrayList)
        End If

        FillGrid()
        gridQso.Focus()

    End Sub

    ''' <summary>
    ''' event combobox change date, fill dataGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lstFilter As ArrayList

        ' The combo shows yyyy/mm/dd while column 1 and the file names hold yyyymmdd, so the
        ' choice is converted before comparing.
        If cmbDate.SelectedIndex = 0 Then
            Exit Sub

        ElseIf lstSelecteQsl.Count = Glob.eQslArchiveListFields.GetUpperBound(0) Then

            lstSelecteQsl.Clear()

            For i = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                If Glob.eQslArchiveListFields(i, 1) = DateNotSeparated(cmbDate.SelectedItem) Then
                    lstSelecteQsl.Add(Glob.eQslArchiveListFields(i, 5))
                End If
            Next

        Else
            lstFilter = New ArrayList
            For i = 0 To lstSelecteQsl.Count - 1
                If lstSelecteQsl(i).ToString.Contains(DateNotSeparated(cmbDate.SelectedItem)) = True Then
                    lstFilter.Add(lstSelecteQsl(i))
                End If
            Next

            lstSelecteQsl.Clear()
            lstSelecteQsl = CType(lstFilter.Clone(), ArrayList)
        End If

        FillGrid()
        gridQso.Focus()

    End Sub

    ''' <summary>
    ''' event combobox change band, fill dataGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbBand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBand.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lstFilter As ArrayList

        ' Unfiltered: band compared exactly with column 3.
        If cmbBand.SelectedIndex = 0 Then
            Exit Sub
        ElseIf lstSelecteQsl.Count = Glob.eQslArchiveListFields.GetUpperBound(0) Then

            lstSelecteQsl.Clear()

            For i = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                If Glob.eQslArchiveListFields(i, 3) = cmbBand.SelectedItem Then
                    lstSelecteQsl.Add(Glob.eQslArchiveListFields(i, 5))
                End If
            Next

        Else
            lstFilter = New ArrayList
            For i = 0 To lstSelecteQsl.Count - 1
                ' The band text is searched in the file name from index 15 on; with a
                ' five-character call, index 15 is the first character after the date and its "_".
                If lstSelecteQsl(i).ToString.Substring(15).Contains(cmbBand.SelectedItem) = True Then
                    lstFilter.Add(lstSelecteQsl(i))
                End If
            Next
            lstSelecteQsl.Clear()
            lstSelecteQsl = CType(lstFilter.Clone(), ArrayList)
        End If

        FillGrid()
        gridQso.Focus()

    End Sub

    ''' <summary>
    ''' event combobox change mode, fill dataGrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lstFilter As ArrayList

        ' Unfiltered: mode compared exactly with column 4; otherwise searched from index 15 as for
        ' the band.
        If cmbMode.SelectedIndex = 0 Then
            Exit Sub
        ElseIf lstSelecteQsl.Count = Glob.eQslArchiveListFields.GetUpperBound(0) Then

            lstSelecteQsl.Clear()

            For i = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                If Glob.eQslArchiveListFields(i, 4) = cmbMode.SelectedItem Then
                    lstSelecteQsl.Add(Glob.eQslArchiveListFields(i, 5))
                End If
            Next

        Else
            lstFilter = New ArrayList
            For i = 0 To lstSelecteQsl.Count - 1
                If lstSelecteQsl(i).ToString.Substring(15).Contains(cmbMode.SelectedItem) = True Then
                    lstFilter.Add(lstSelecteQsl(i))
                End If
            Next

            lstSelecteQsl.Clear()
            lstSelecteQsl = CType(lstFilter.Clone(), ArrayList)
        End If

        FillGrid()
        gridQso.Focus()

    End Sub

    ''' <summary>
    ''' even combo Country
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lstFilter As ArrayList
        Dim regExp As System.Text.RegularExpressions.Regex = Nothing
        Dim lstBefore As ArrayList = CType(lstSelecteQsl.Clone(), ArrayList)

        If cmbCountry.SelectedIndex = 0 Then
            Exit Sub
        Else
            ' Combo items and lstCountry come from the same lstDxcc rows in ComboBoxFill, so every
            ' item other than the empty one has a regex.
            If Glob.lstCountry.ContainsKey(cmbCountry.SelectedItem) Then
                regExp = New System.Text.RegularExpressions.Regex(Glob.lstCountry(cmbCountry.SelectedItem).Trim)
            End If

            ' The regex alternatives are anchored with "^", so IsMatch on a full file name tests
            ' the call at its start.
            If lstSelecteQsl.Count = Glob.eQslArchiveListFields.GetUpperBound(0) Then
                lstSelecteQsl.Clear()

                For i = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                    If regExp.IsMatch(Glob.eQslArchiveListFields(i, 0)) Then
                        lstSelecteQsl.Add(Glob.eQslArchiveListFields(i, 5))
                    End If
                Next

            Else
                lstFilter = New ArrayList
                For i = 0 To lstSelecteQsl.Count - 1
                    If regExp.IsMatch(lstSelecteQsl(i)) Then
                        lstFilter.Add(lstSelecteQsl(i))
                    End If
                Next
                lstSelecteQsl.Clear()
                lstSelecteQsl = CType(lstFilter.Clone(), ArrayList)

            End If

            ' Nothing matched: report, keep the list the grid still shows, and put the combo back to
            ' index 0; that raises this handler again, which exits at once, so the grid is not
            ' refilled here.
            If lstSelecteQsl.Count = 0 Then
                lstSelecteQsl = lstBefore
                MessageBox.Show("QSL for  Country " & cmbCountry.SelectedItem & " not found")
                cmbCountry.SelectedIndex = 0
                Exit Sub
            End If
        End If

        FillGrid()
        gridQso.Focus()

    End Sub

    ''' <summary>
    ''' Carica e popola il CmbCounties
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbStateId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStateId.SelectedIndexChanged

        Dim iCont As Integer = 0
        Dim pair As KeyValuePair(Of String, String)
        'Controllo index non vuoto
        If cmbStateId.SelectedIndex = 0 Then
            cmbCounties.SelectedIndex = 0
        Else
            'Aggiorno State su Form
            If Glob.dicStates.ContainsKey(cmbStateId.SelectedItem.ToString.Trim) Then
                lblUsaState.Text = Glob.dicStates(cmbStateId.SelectedItem)
            End If

            Try
                'aggiungin riga vuota
                cmbCounties.Items.Clear()
                ' The county list is rebuilt per state with the empty row first, so index 0 keeps
                ' meaning none.
                cmbCounties.Items.Add("")

                For Each pair In Glob.dicCounties
                    If pair.Key.Contains("_" & cmbStateId.SelectedItem.ToString.Trim) Then
                        cmbCounties.Items.Add(pair.Key.Substring(0, pair.Key.IndexOf("_")))
                    End If
                Next
                cmbCounties.SelectedIndex = 0
            Catch
                MessageBox.Show("Generic Error in cmbStateId_SelectedIndexChanged", "ERROR")
            End Try


        End If


    End Sub

    ''' <summary>
    ''' Click event on Save button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim sKey As String = String.Empty
        Dim sText As String = String.Empty

        ' Same key as in gridQso_SelectionChanged; only cards already in the log are updated,
        ' others are ignored.
        sKey = sKey & gridQso.CurrentRow.Cells(0).Value & "_"

        sKey = sKey & DateNotSeparated(gridQso.CurrentRow.Cells(1).Value) & "_"

        sKey = sKey & gridQso.CurrentRow.Cells(2).Value & "_"
        sKey = sKey & gridQso.CurrentRow.Cells(3).Value & "_"
        sKey = sKey & gridQso.CurrentRow.Cells(4).Value & ".PNG"

        If Glob.LogeQslcc.ContainsKey(sKey) Then

            ' The value must hold no "_" or ";": it is split on "_" when shown and each log line
            ' on ";" when loaded.
            If cmbStateId.SelectedIndex > 0 Then
                sText = cmbStateId.SelectedItem & "_"
            Else : sText = "*_"
            End If

            If cmbCounties.SelectedIndex > 0 Then
                sText += cmbCounties.SelectedItem & "_"
            Else : sText += "*_"
            End If

            If txtPrefix.Text <> "" Then
                ' The stored prefix is recomputed from the grid callsign by FindPrefix; the text
                ' box only decides whether one is stored.
                sText = sText & FindPrefix(CType(gridQso.CurrentRow.Cells(0).Value, String)) & "_"
            Else : sText += "*_"
            End If

            If txtCq.Text <> "" Then
                sText = sText & txtCq.Text & "_"
            Else : sText += "*_"
            End If

            If txtIota.Text <> "" Then
                sText += txtIota.Text
            Else : sText += "*"
            End If

            Glob.LogeQslcc(sKey) = sText

        End If


    End Sub


#End Region

#Region "--- FUNCTION ----"

    '''<summary>
    ''' Carica l'immagine e la crea in oggetto Image PNG
    ''' </summary>
    ''' <param name="pFile">stringa completa </param>
    ''' <param name="pMetodo">True o False metodo 1 o 2</param>
    ''' <returns>Image PNG</returns>
    ''' <remarks></remarks>
    Private Function LoadImage(ByVal pFile As String, ByVal pMetodo As Boolean) As Image

        Dim bitmap1 As Bitmap
        Dim bitmap2 As Bitmap

        ' Returns Nothing after a message when the file is missing; assigning that to Monitor
        ' clears the picture.
        If File.Exists(pFile) = False Then
            MessageBox.Show("File eQSL not found", "ERROR")
            Return Nothing
        End If

        '------------------------------------------------------------------------  
        ' Version 1: Hold an exclusive lock on the image file while displaying.  
        '------------------------------------------------------------------------  
        ' A Bitmap holds an exclusive lock on its image file.   
        Dim pMonitor As Image = Nothing

        If pMetodo Then

            ' GDI+ takes the path as it is: the "\" joins become the system's separator.
            bitmap1 = New Bitmap(pFile.Replace("\", Path.DirectorySeparatorChar))

            ' To avoid file-locking issues, copy the bitmap  
            ' to a new one, and discard the original.  
            bitmap2 = New Bitmap(bitmap1)
            bitmap1.Dispose()

            ' Display the result.  
            pMonitor = bitmap2

        Else

            '------------------------------------------------------------------------  
            ' Version 2: Load the Bitmap from a MemoryStream,  
            '   which does not hold a lock on its image file.  
            '------------------------------------------------------------------------  
            ' Load the image file into a byte array.  
            Dim fs As New FileStream(pFile, FileMode.Open)
            Dim br As New BinaryReader(fs)
            Dim ms As New MemoryStream(br.ReadBytes(CInt(fs.Length)))
            br.Close()

            ' Load the MemoryStream into a Bitmap.   
            ' Now, no lock is held on the image file.  
            'This will allow you to delete these files at any time.  
            pMonitor = Image.FromStream(ms)
        End If

        Return pMonitor

    End Function

    ''' <summary>
    ''' convert date yyyy/mm/dd
    ''' </summary>
    ''' <param name="str">string date</param>
    ''' <returns>Formattted string</returns>
    ''' <remarks></remarks>
    Private Function DateSeparated(ByVal str As String) As String

        Dim anno As String = String.Empty
        Dim mese As String = String.Empty
        Dim giorno As String = String.Empty

        ' Expects "yyyymmdd" of at least 8 characters and returns "yyyy/mm/dd"; shorter input
        ' makes Substring throw.
        anno = str.Substring(0, 4)
        mese = str.Substring(4, 2)
        giorno = str.Substring(6, 2)

        Return anno & "/" & mese & "/" & giorno

    End Function

    ''' <summary>
    ''' convert date yyymmdd
    ''' </summary>
    ''' <param name="str">String date</param>
    ''' <returns>Formatted string</returns>
    ''' <remarks></remarks>
    Private Function DateNotSeparated(ByVal str As String) As String

        Dim anno As String = String.Empty
        Dim mese As String = String.Empty
        Dim giorno As String = String.Empty

        ' Empty input gives "0", which then sits in the date place of a key. Otherwise characters
        ' 0-3, 5-6 and 8-9 are taken, so any separator works.
        If str = String.Empty Then Return "0"

        anno = str.Substring(0, 4)
        mese = str.Substring(5, 2)
        giorno = str.Substring(8, 2)

        Return anno & mese & giorno

    End Function

    ''' <summary>
    ''' found prefix call
    ''' </summary>
    ''' <param name="callsign">full callsign</param>
    ''' <returns>callsign up to the last digit</returns>
    ''' <remarks></remarks>
    Public Function FindPrefix(ByVal callsign As String) As String

        Dim c As Integer = 0
        Dim strResult As String = String.Empty

        ' A callsign with "-" gets "*", the empty marker of the award log.
        If callsign.Contains("-") Then
            Return "*"
        End If


        ' Mid is 1-based, so c ends at the position of the last digit and Substring(0, c) keeps
        ' it: "Q1QQ" gives "Q1". With no digit c reaches 0 and the result is empty.
        c = callsign.Length
        Do While c >= 1
            If IsNumeric(Mid(callsign, c, 1)) Then Exit Do
            c = c - 1
        Loop

        strResult = callsign.Substring(0, c)

        Return strResult

    End Function

    ''' <summary>
    ''' version of the executing assembly
    ''' </summary>
    ''' <returns>major.minor.build.private</returns>
    ''' <remarks></remarks>
    Private Function GetVersion() As String

        Dim fvi As FileVersionInfo
        Dim version As String = String.Empty

        fvi = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)

        version = fvi.FileMajorPart & "." & fvi.FileMinorPart & "." & fvi.FileBuildPart & "." & fvi.FilePrivatePart

        Return version

    End Function

#End Region

#Region "--- Menu click event ---"

    ''' <summary>
    ''' chiude le maschere necessarie in memoria e termina l'applicazione
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' load form Print image
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuPrintQsl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintQsl.Click

        If Monitor.Image IsNot Nothing Then

            ' Both boxes get the same Image instance as Monitor.
            frmPrintImage.picSource.Image = Monitor.Image
            frmPrintImage.picResult.Image = Monitor.Image
            frmPrintImage.Show()

        Else

            MessageBox.Show("Qsl to show not found.", "ERROR from mnuPrintQsl")
        End If


    End Sub

    Private Sub mnuSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSync.Click

        Dim s As String = String.Empty
        Dim s2 As String = Glob.PathService & "\eQslAdif.txt"
        Dim msg As String = String.Empty
        Dim key As String = String.Empty
        Dim cont As Integer = 0
        Dim found As Boolean = False


        frmInputPeriod.ShowDialog()

        ' frmInputPeriod reports a cancel through its Tag.
        If frmInputPeriod.Tag = "Cancel" Then Exit Sub

        ssLabel.Text = "Load file Adif from eQsl.cc"
        Status.Update()
        Me.Cursor = Cursors.WaitCursor

        ' GetFileAdif returns "OK" on success; any other text is shown as the error.
        s = eQsl.GetFileAdif(Glob.usereQsl, Glob.passwordeQsl, Glob.StartPeriod, Glob.EndPeriod)


        If s = "OK" Then
            ' parse the ADIF file and extract data
            adif.ParseFile(Glob.PathService & "\eQslAdif.txt")
            s = ""
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show(s, "ERROR from mnuSync")
            Exit Sub
        End If

        msg = "Record read and saved: " & Glob.LogeQslcc.Count & vbNewLine
        msg = msg & "Press OK to continue sincronyze"

        If MessageBox.Show(msg, "CHOOSE", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' LogError.txt lists only the failed downloads of this run.
        If File.Exists(Glob.PathService & "\LogError.txt") Then File.Delete(Glob.PathService & "\LogError.txt")

        Dim sw As StreamWriter = System.IO.File.CreateText(Glob.PathService & "\LogError.txt")

        Me.ProgressBar.Minimum = 0
        ' Maximum equals the entry count, so one step per entry ends exactly at Maximum.
        Me.ProgressBar.Maximum = Glob.LogeQslcc.Count
        Me.ProgressBar.Step = 1


        For Each pair In Glob.LogeQslcc
            ProgressBar.Value += 1

            ssLabel.Text = "Syncronize: " & pair.Key
            Status.Update()
            found = False

            ' Linear search over all archive names for each log entry; a card is downloaded only
            ' when no file name equals the key.
            For cont = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
                If Glob.eQslArchiveListFields(cont, 5) = pair.Key Then
                    found = True
                End If
            Next

            ' if eqsl not exist on Archive dir try download...
            If found = False Then

                'prevent replace apostrophe
                pair.Key.Replace("'", "/")

                s = eQsl.GeteQslImage(Glob.usereQsl, Glob.passwordeQsl, pair.Key, Glob.pathDireQsl)

                If s = "OK" Then

                Else
                    sw.WriteLine(Now() & " - ERROR Download file: " & pair.Key & vbNewLine)
                End If
            Else

            End If

        Next

        sw.Flush()
        sw.Close()

        ' Init re-reads the folder so downloaded cards appear; it keeps the log in memory.
        Init()

        Me.ProgressBar.Value = 0
        Me.Cursor = Cursors.Default
        Me.ssLabel.Text = "Ready"
        Status.Update()

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        frmAbout.ShowDialog()

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        frmSetup.txtPatheQsl.Text = Settings.GetSetting("Path Directory eQSL")
        frmSetup.txtUser.Text = Settings.GetSetting("User eQSL")
        frmSetup.txtPassword.Text = Settings.GetSetting("Password eQSL")

        frmSetup.Show()

    End Sub

    Private Sub mnuCqDx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCqDx.Click

        frmCqDx.Show()

    End Sub

    Private Sub mnuCqUsaCa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCqUsaCa.Click

        frmCqUsaCa.Show()

    End Sub

    Private Sub mnuBackupLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupLoad.Click

        Dim data() As String = Nothing
        Dim ofd As OpenFileDialog = New OpenFileDialog
        Dim selectedFileName As String = String.Empty
        Dim objStreamReader As StreamReader = Nothing

        'Init InitialDirectory
        ofd.InitialDirectory = Glob.PathService

        ofd.Filter = "Backup files (*.bak)|*.bak"
        ofd.Multiselect = False

        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                selectedFileName = ofd.FileName
                objStreamReader = File.OpenText(selectedFileName)

                ' The whole log is replaced; if a line fails, the log keeps only the lines read
                ' before it.
                Glob.LogeQslcc.Clear()

                While objStreamReader.EndOfStream = False
                    Dim str As String = objStreamReader.ReadLine
                    data = str.Split(";")

                    Glob.LogeQslcc.Add(data(0), data(1))

                End While

            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message, "ERROR - mnuBackupLoad")
            Finally
                ' Reselect so the award fields come from the loaded backup.
                If gridQso.RowCount > 1 Then
                    gridQso.Rows(1).Selected = True
                    gridQso.Rows(0).Selected = True
                End If
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If objStreamReader IsNot Nothing Then objStreamReader.Close()
            End Try
        End If


    End Sub

    Private Sub mnuBackupSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupSave.Click

        Dim strDate As String = String.Empty

        If Glob.pathDireQsl = "" Then
            MessageBox.Show("First execute menù Setup>Options...", "ERROR - mnuLoadLog")
            Exit Sub
        End If

        ' No zero padding: month three gives "-3-". File.Copy replaces today's backup if one
        ' exists, and it copies the file on disk, which FormClosing writes, not the
        ' in-memory log.
        strDate = Now.Year & "-" & Now.Month & "-" & Now.Day

        ' The file is written when the window closes and by Sync.
        If Not File.Exists(Glob.PathService & "\LogeQslcc.txt") Then
            MessageBox.Show("File LogeQslcc.txt not found, nothing to back up.", "ERROR - mnuBackupSave")
            Exit Sub
        End If

        File.Copy(Glob.PathService & "\LogeQslcc.txt", Glob.PathService & "\LogeQslcc_" & strDate & ".bak", True)

        MessageBox.Show("Backup performed.", "INFO")

    End Sub

#End Region

#Region "---- Load country ----"

    ''' <summary>
    ''' Cerca la nazione del callsign tramite le espressioni regolari dei prefissi e la mostra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub callToCountry(ByVal callsign As String)

        ' Regexes are tried in dictionary order and the first match wins, so a call matching
        ' prefixes of two countries gets whichever comes first.
        Dim value As String
        Dim regExp As System.Text.RegularExpressions.Regex = Nothing

        'scorrimento di tutti i dati presenti nel dictionary
        For Each pair In Glob.lstCountry

            'istanzio variabile di tipo espressione regolare
            regExp = New System.Text.RegularExpressions.Regex(pair.Value.Trim)

            'se trovo una corrispondenza visualizzo e esco dal ciclo
            If regExp.IsMatch(callsign) Then
                value = pair.Key.Trim
                lblCountry.Text = value
                Exit Sub
            End If
            'end match regular espression
        Next
        'end for-each

        lblCountry.Text = "Country not Found, likely call swl."
        Exit Sub

    End Sub

#End Region

#Region " *** Operation on eQSL files ***"

    ''' <summary>
    ''' Creazione file txt elenco delle eQSL presenti in archivio cartella
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PopolateArrayListeQsl()

        Dim fields() As String = Nothing
        Dim indexeQSL As Integer = 0

        'Istanzio ArrayList tabella dei files eQSL
        Dim eQslArchiveList As New ArrayList
        Dim fileName As String
        Dim tstr As String = String.Empty

        'If Creo o sovrascrivo file txt contenente loga parsing Adif
        'Carica LogAdif nel caso di invio diretto o ParseFile da ADIF
        If File.Exists(Glob.PathService & "\eQslArchiveList.txt") Then File.Delete(Glob.PathService & "\eQslArchiveList.txt")
        Dim swArchiveList As System.IO.StreamWriter
        ' eQslArchiveList.txt is rewritten on every load with the upper-case names.
        swArchiveList = System.IO.File.CreateText(Glob.PathService & "\eQslArchiveList.txt")

        Try
            ' clear them 
            eQslArchiveList.Clear()
            lstSelecteQsl.Clear()

            ' get files in Directory
            For Each objFile As FileInfo In New DirectoryInfo(Glob.pathDireQsl).GetFiles("*.*", SearchOption.TopDirectoryOnly)

                ' add these to a listbox 
                If objFile.Name.EndsWith(".PNG") Or objFile.Name.EndsWith(".png") Then
                    ' Only ".PNG" and ".png" pass; names are stored upper-case, which the ".PNG"
                    ' keys built from grid cells rely on.
                    eQslArchiveList.Add(objFile.Name.ToUpper)
                    lstSelecteQsl.Add(objFile.Name.ToUpper)

                    swArchiveList.WriteLine(objFile.Name.ToUpper)

                End If

            Next

            ' The array gets Count+1 rows and 7 columns, so GetUpperBound(0) equals the number of
            ' cards and the last row stays empty; loops elsewhere stop at GetUpperBound(0) - 1 for
            ' that reason. Columns: 0 call, 1 date as yyyymmdd, 2 UTC, 3 band, 4 mode without
            ' extension, 5 full upper-case file name.
            ReDim Glob.eQslArchiveListFields(eQslArchiveList.Count, 6)


            For indexeQSL = 0 To eQslArchiveList.Count - 1
                fileName = eQslArchiveList(indexeQSL)

                ' Each name needs five "_" parts and a "." in the fifth; otherwise the exception
                ' reaches the Catch below.
                fields = fileName.Split("_")

                Glob.eQslArchiveListFields(indexeQSL, 0) = fields(0)
                Glob.eQslArchiveListFields(indexeQSL, 1) = fields(1)
                Glob.eQslArchiveListFields(indexeQSL, 2) = fields(2)
                Glob.eQslArchiveListFields(indexeQSL, 3) = fields(3)
                Glob.eQslArchiveListFields(indexeQSL, 4) = fields(4).Substring(0, fields(4).IndexOf("."))
                Glob.eQslArchiveListFields(indexeQSL, 5) = eQslArchiveList(indexeQSL)

            Next

            swArchiveList.Flush()
            swArchiveList.Close()

        Catch ex As Exception

            ' Any failure here removes Settings.xml and closes the application.
            MessageBox.Show("Error in path eQSL Directory, restart application.", "ERROR - PopolateArrayListeQsl")
            File.Delete(Glob.SettingsPath & "\Settings.xml")

            swArchiveList.Close()

            Me.Close()
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Inserisce nella griglia tutte le eQSl trovate in archivio cartella
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FillGrid()

        Dim data() As String = Nothing
        Dim key As String = String.Empty

        gridQso.RowCount = 0

        Try
            For i = 0 To lstSelecteQsl.Count - 1
                'Controllo ed elaboro solo file eQSL
                If lstSelecteQsl(i).EndsWith(".png") = True Or lstSelecteQsl(i).EndsWith(".PNG") = True Then

                    ' Names that do not split into exactly five parts are left out of the grid.
                    data = lstSelecteQsl(i).Split("_")

                    'Controllo presenza elementi array data
                    If data.GetUpperBound(0) = 4 Then
                        data(1) = DateSeparated(data(1))

                        'scorciatoia non va piu distrutto
                        data(4) = data(4).Substring(0, data(4).LastIndexOf("."))

                        ' Element order call, date, UTC, band, mode matches the columns colCall to
                        ' colMode. The row gets its values before it is added: adding the first
                        ' row selects it, and SelectionChanged reads the cells.
                        Dim row As New DataGridViewRow
                        row.CreateCells(gridQso, data)
                        gridQso.Rows().Add(row)
                        data = Nothing
                    End If
                End If
            Next

            'set numero totale files gridQso
            Me.lblTotal.Text = lstSelecteQsl.Count
        Catch ex As Exception

            MessageBox.Show("Error in path eQSL Directory, restart application.", "ERROR - FillGrid")

            File.Delete(Glob.SettingsPath & "\Settings.xml")

            Me.Close()
            Application.Exit()
        End Try

        ' Selecting the first cell raises SelectionChanged, which shows the first card.
        If gridQso.RowCount > 0 Then gridQso(1, 0).Selected = True

    End Sub

    ''' <summary>
    ''' Al primo avvio del programma viene letto il file eQSL in archivio e vengono riempite le ComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ComboBoxFill()

        Dim indexeQSL As Integer = 0
        Dim data() As String = Nothing

        'setto sorted delle Combobox
        cmbCall.Sorted = True
        cmbDate.Sorted = True
        cmbBand.Sorted = True
        cmbMode.Sorted = True
        'cmbCountry non sorted di propria natura!!!!!!

        'aggiungo riga vuota
        cmbCall.Items.Add("")
        cmbDate.Items.Add("")
        cmbBand.Items.Add("")
        cmbMode.Items.Add("")
        cmbCountry.Items.Add("")

        'carico le combobox dal file txt eQslArchiveList.txt
        For indexeQSL = 0 To lstSelecteQsl.Count - 1

            data = lstSelecteQsl(indexeQSL).Split("_")

            ' FindStringExact ignores case, so each value is listed once.
            Dim index As Integer = cmbCall.FindStringExact(data(0))
            If index < 0 Then cmbCall.Items.Add(data(0))

            data(1) = DateSeparated(data(1))
            index = cmbDate.FindStringExact(data(1))
            If index < 0 Then cmbDate.Items.Add(data(1))

            index = cmbBand.FindStringExact(data(3))
            If index < 0 Then cmbBand.Items.Add(data(3))

            ' The mode is the text before the first ".".
            index = cmbMode.FindStringExact(data(4).Substring(0, data(4).IndexOf(".")))
            If index < 0 Then cmbMode.Items.Add(data(4).Substring(0, data(4).IndexOf(".")))

        Next

        ' Maps country name to its prefix regex (column 4); cleared so Add does not meet keys from
        ' a previous run.
        Glob.lstCountry.Clear()

        For indexeQSL = 0 To Glob.lstDxcc.GetUpperBound(0)

            ' Rows after the last loaded entry are empty; the first empty country name ends the
            ' list.
            If Glob.lstDxcc(indexeQSL, 1) = "" Then Exit For

            cmbCountry.Items.Add(Glob.lstDxcc(indexeQSL, 1))
            Glob.lstCountry.Add(Glob.lstDxcc(indexeQSL, 1), Glob.lstDxcc(indexeQSL, 4))

        Next

        'Ordino le Combobox e setto index 0
        cmbCall.SelectedIndex = 0
        cmbDate.SelectedIndex = 0
        cmbBand.SelectedIndex = 0
        cmbMode.SelectedIndex = 0

    End Sub

#End Region

#Region "--- Function Dxcc ----"

    ''' <summary>
    ''' Carica la lista Dxcc dalle risorse
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopolateArrayListDxcc()

        ' Columns: 0 DXCC, 1 country, 2 continent, 3 ARRL prefix, 4 prefix regex, 5 ITU zone, 6 CQ
        ' zone, 7 status, 8 latitude, 9 longitude, 10 start, 11 end, 12 comment, the order
        ' DeveloperDxccXmlToText writes. Each line needs at least 13 ";" fields.
        Dim data() As String = Nothing
        Dim lines() As String = My.Resources.DxccList.Split(ControlChars.Cr)

        For i = 0 To lines.Count - 1
            data = lines(i).Split(";")

            Glob.lstDxcc(i, 0) = data(0)
            Glob.lstDxcc(i, 1) = data(1)
            Glob.lstDxcc(i, 2) = data(2)
            Glob.lstDxcc(i, 3) = data(3)
            Glob.lstDxcc(i, 4) = data(4)
            Glob.lstDxcc(i, 5) = data(5)
            Glob.lstDxcc(i, 6) = data(6)
            Glob.lstDxcc(i, 7) = data(7)
            Glob.lstDxcc(i, 8) = data(8)
            Glob.lstDxcc(i, 9) = data(9)
            Glob.lstDxcc(i, 10) = data(10)
            Glob.lstDxcc(i, 11) = data(11)
            Glob.lstDxcc(i, 12) = data(12)
        Next

    End Sub

    ''' <summary>
    ''' Builds Data.txt in the DxccList line format from Data.xml in the startup folder.
    ''' </summary>
    Private Sub DeveloperDxccXmlToText()

        Dim n As Integer = 0
        Dim i As Integer = 0
        Dim tstr As String = String.Empty
        Dim fileName As String = Application.StartupPath & "\Data.txt"
        Dim tmp() As String = Nothing
        Dim strPrefixList As String = String.Empty

        If File.Exists(fileName) = True Then File.Delete(fileName)
        Dim sw As New System.IO.StreamWriter(fileName, False)


        Try

            Dim xmlDoc As New XmlDocument
            ' With no resolver, external references in the XML are not fetched.
            xmlDoc.XmlResolver = Nothing

            xmlDoc.Load(Application.StartupPath & "\Data.xml")
            Dim nodeList As XmlNodeList = xmlDoc.SelectNodes("hamradiodeluxe/Countries001/item")

            For Each node As XmlNode In nodeList
                With node

                    Glob.lstDxcc(n, 3) = .Attributes.GetNamedItem("ARRLPrefix").Value
                    Glob.lstDxcc(n, 12) = .Attributes.GetNamedItem("Comment").Value
                    Glob.lstDxcc(n, 2) = .Attributes.GetNamedItem("Continent").Value
                    Glob.lstDxcc(n, 1) = .Attributes.GetNamedItem("Country").Value
                    Glob.lstDxcc(n, 6) = .Attributes.GetNamedItem("CQZone").Value
                    Glob.lstDxcc(n, 0) = .Attributes.GetNamedItem("DXCC").Value
                    Glob.lstDxcc(n, 5) = .Attributes.GetNamedItem("ITUZone").Value
                    Glob.lstDxcc(n, 8) = .Attributes.GetNamedItem("Latitude").Value
                    Glob.lstDxcc(n, 9) = .Attributes.GetNamedItem("Longitude").Value

                    'Costruisco e formatto qui il vettore PrefixList

                    tmp = .Attributes.GetNamedItem("PrefixList").Value.Split("|")

                    ' PrefixList "P1|P2" becomes "^P1|^P2", anchoring every alternative at the
                    ' start of the callsign.
                    For i = 0 To tmp.GetUpperBound(0)
                        If i = 0 Then
                            strPrefixList = strPrefixList & "^" & tmp(i)
                        Else
                            strPrefixList = strPrefixList & "|" & "^" & tmp(i)
                        End If
                    Next

                    Glob.lstDxcc(n, 4) = strPrefixList

                    Glob.lstDxcc(n, 7) = .Attributes.GetNamedItem("Status").Value
                    Glob.lstDxcc(n, 10) = .Attributes.GetNamedItem("StartDate").Value
                    Glob.lstDxcc(n, 11) = .Attributes.GetNamedItem("EndDate").Value

                    ' Reset per node so prefixes do not pile up across countries.
                    strPrefixList = String.Empty

                    n += 1

                End With

            Next

            For n = 0 To Glob.lstDxcc.GetUpperBound(0)

                If Glob.lstDxcc(n, 1) = "" Then Exit For

                For i = 0 To Glob.lstDxcc.GetUpperBound(1)
                    ' Fields are joined with " ; "; dropping the last character leaves " ;" at the
                    ' end of the line, and the spaces around each field stay until a reader trims
                    ' them.
                    tstr = tstr & Glob.lstDxcc(n, i) & " ; "
                Next

                'Scrivo riga intera dalla griglia
                sw.WriteLine(tstr.Substring(0, tstr.Length - 1))
                tstr = ""

            Next

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERROR in LoadDxccXml")
            ' Exit Sub still runs Finally, so the completion message appears and the writer is
            ' closed on failure too.
            Exit Sub

        Finally
            MessageBox.Show("Procedure convert xml to text terminate.", "INFORMATION")

            'Chiudo permanentemente StreamWriter non + utile a runtime
            sw.Flush()
            sw.Close()

        End Try

    End Sub

#End Region

#Region "--- Function Rename ---"

    ''' <summary>
    ''' Procedura di TEST non + utile, rinominati tutti i file
    ''' Eseguita dal programmatore
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuFileToUpper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileToUpper.Click

        ssLabel.Text = "Rename to upper file eQsl"
        Status.Update()

        Me.Cursor = Cursors.WaitCursor

        For Each objFile As FileInfo In New DirectoryInfo(Glob.pathDireQsl).GetFiles("*.*", SearchOption.TopDirectoryOnly)


            'controllo presenza directory eQsl
            If Directory.Exists(Glob.pathDireQsl) = False Then
                MessageBox.Show("Folder eQsl not found, execute menù Setup>Options.", "ERROR - FileToUpper")
                Exit Sub
            End If

            ' A name already upper-case is left as it is: renaming a file to its own name fails
            ' where names are case-sensitive.
            If (objFile.Name.EndsWith(".png") Or objFile.Name.EndsWith(".PNG")) And objFile.Name <> objFile.Name.ToUpper Then

                ' pathDireQsl must end with "\" since the file name is appended directly.
                Rename(Glob.pathDireQsl & objFile.Name, Glob.pathDireQsl & objFile.Name.ToUpper)


            End If
        Next

        Me.Cursor = Cursors.Default
        Me.ssLabel.Text = "Ready"
        Me.Status.Update()

    End Sub

#End Region

End Class
