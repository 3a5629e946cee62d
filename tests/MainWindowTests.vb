Imports System.Drawing

''' <summary>
''' Drives the main window through its menus, filters and award fields, and checks the grid, the
''' labels, Settings.xml and the LogeQslcc.txt log in the service folder. Most tests make a card
''' folder with MakeCards, may write a log with WriteLog, then start with StartWith, and the
''' messages the program shows are read back from Messages. Cards holds five cards, one of them a
''' Canadian call whose "'" stands for "/". Calls and SelectCard read and move the grid by the call
''' in column 0.
''' </summary>
Public Class MainWindowTests
    Inherits Ui

    Private Const CardUsa As String = "K1ABC_20240315_1420_20M_SSB.PNG"
    Private Const CardCanada As String = "VE3'W1AW_20240101_1111_10M_CW.PNG"
    Private ReadOnly Cards() As String = {CardUsa, "W5XYZ_20240316_0900_40M_CW.PNG", "IK2AAA_20230101_1200_20M_FT8.PNG", "KH6QQ_20240315_1000_15M_SSB.PNG", CardCanada}

    ''' <summary>
    ''' The list is sorted, so the assertions do not depend on the grid's row order.
    ''' </summary>
    Private Function Calls() As List(Of String)
        Dim result As New List(Of String)
        For Each row As DataGridViewRow In Main.gridQso.Rows
            result.Add(CStr(row.Cells(0).Value))
        Next
        result.Sort()
        Return result
    End Function

    Private Sub SelectCard(ByVal callsign As String)
        For Each row As DataGridViewRow In Main.gridQso.Rows
            If CStr(row.Cells(0).Value) = callsign Then Main.gridQso.CurrentCell = row.Cells(1)
        Next
        ' Lets pending window messages be processed after the current cell moves, before the test
        ' reads what the main window shows.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub FirstStartMakesServiceFolderAndSettingsWithEmptyGrid()
        Run(Sub() Main.Show())

        ' With no settings, the start writes Settings.xml and points the card folder at the
        ' service folder, which holds no cards.
        Assert.True(File.Exists(Path.Combine(Service, "Settings.xml")))
        Assert.Equal(Glob.PathService, Settings.GetSetting("Path Directory eQSL"))
        Assert.Equal(0, Main.gridQso.RowCount)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub OptionsSaveFolderAndAccountThenCardsAppear()
        Dim folder As String = MakeCards(Cards)
        Run(Sub() Main.Show())

        Main.mnuOptions.PerformClick()
        Dim setup As frmSetup = Global.eQSLShow.My.MyProject.Forms.frmSetup
        ' The folder is typed without its final "\"; btnSave adds it back, so the stored value
        ' equals the folder.
        setup.txtPatheQsl.Text = folder.TrimEnd("\"c)
        setup.txtUser.Text = "IZ1ABC"
        setup.txtPassword.Text = "secret"
        Run(Sub() setup.btnSave.PerformClick())

        Assert.Equal(folder, Settings.GetSetting("Path Directory eQSL"))
        Assert.Equal("IZ1ABC", Settings.GetSetting("User eQSL"))
        Assert.Equal("secret", Settings.GetSetting("Password eQSL"))
        Assert.False(setup.Visible)
        Assert.Equal(5, Main.gridQso.RowCount)
        Assert.Equal("5", Main.lblTotal.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub OptionsSavedTwiceWithoutLogKeepsOneEntryPerCard()
        StartWith(MakeCards(Cards))

        ' Saving twice runs frmMain.Init twice without a log file, and the log must still hold one
        ' entry per card, each new card getting "*_*_*_*_*".
        For Each password As String In {"first", "second"}
            Main.mnuOptions.PerformClick()
            Dim setup As frmSetup = Global.eQSLShow.My.MyProject.Forms.frmSetup
            setup.txtPassword.Text = password
            Run(Sub() setup.btnSave.PerformClick())
        Next

        Assert.Equal(5, Glob.LogeQslcc.Count)
        Assert.Equal("*_*_*_*_*", Glob.LogeQslcc(CardUsa))
        Assert.Equal(5, Main.gridQso.RowCount)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SelectedCardShowsImageCountryCallAndSavedAwardData()
        Dim folder As String = MakeCards(Cards)
        ' The saved TX_Travis_K1_5_NA-001 splits into the state, county, prefix, CQ and IOTA
        ' fields checked below, and the image pixel must be the card's own colour (100, 50, 200).
        WriteLog(CardUsa & ";TX_Travis_K1_5_NA-001", CardCanada & ";*_*_*_*_*")
        StartWith(folder)

        SelectCard("K1ABC")
        Assert.Equal(Color.FromArgb(100, 50, 200).ToArgb(), CType(Main.Monitor.Image, Bitmap).GetPixel(5, 5).ToArgb())
        Assert.Equal("United States", Main.lblCountry.Text)
        Assert.Equal("K1ABC", Main.lblCall.Text)
        Assert.Equal("TX", Main.cmbStateId.SelectedItem)
        Assert.Equal("Texas", Main.lblUsaState.Text)
        Assert.Equal("Travis", Main.cmbCounties.SelectedItem)
        Assert.Equal({"K1", "5", "NA-001"}, {Main.txtPrefix.Text, Main.txtCq.Text, Main.txtIota.Text})

        ' "'" stands for "/" in file names; a card with no saved prefix shows the call's own.
        SelectCard("VE3'W1AW")
        Assert.Equal("VE3/W1AW", Main.lblCall.Text)
        Assert.Equal("Canada", Main.lblCountry.Text)
        ' A "*" state selects the first item of the state list.
        Assert.Equal(0, Main.cmbStateId.SelectedIndex)
        Assert.Equal("VE3/W1", Main.txtPrefix.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub MissingCardFolderIsReportedAndSettingsRemoved()
        ' A card folder that does not exist is reported once, and Settings.xml is deleted, so the
        ' next start is a first start.
        StartWith(Path.Combine(Home, "none") & "\")

        Assert.Equal({"Error in path eQSL Directory, restart application."}, Messages)
        Assert.False(File.Exists(Path.Combine(Service, "Settings.xml")))
    End Sub

    <Fact>
    Public Sub FiltersAddUpAndResetShowsAllCards()
        StartWith(MakeCards(Cards))

        ' Filters narrow together: the date keeps two cards and the band then keeps one of them,
        ' and Reset brings all five back.
        Main.cmbCall.SelectedItem = "K1ABC"
        Assert.Equal({"K1ABC"}, Calls())
        Main.cmdReset.PerformClick()
        Assert.Equal(5, Main.gridQso.RowCount)

        Main.cmbDate.SelectedItem = "2024/03/15"
        Assert.Equal({"K1ABC", "KH6QQ"}, Calls())
        Main.cmbBand.SelectedItem = "20M"
        Assert.Equal({"K1ABC"}, Calls())
        Main.cmdReset.PerformClick()

        Main.cmbMode.SelectedItem = "CW"
        Assert.Equal({"VE3'W1AW", "W5XYZ"}, Calls())
        Main.cmdReset.PerformClick()

        Main.cmbCountry.SelectedItem = "Italy"
        Assert.Equal({"IK2AAA"}, Calls())
        Main.cmdReset.PerformClick()
        Assert.Equal(5, Main.gridQso.RowCount)
    End Sub

    <Fact>
    Public Sub CountryWithoutCardsIsReportedAndFilterCleared()
        StartWith(MakeCards(Cards))

        ' Japan has no card, so the message shows, the country filter goes back to its first item
        ' and all cards stay; the other filters still work afterwards.
        Run(Sub() Main.cmbCountry.SelectedItem = "Japan")

        Assert.Equal({"QSL for  Country Japan not found"}, Messages)
        Assert.Equal(0, Main.cmbCountry.SelectedIndex)
        Assert.Equal(5, Main.gridQso.RowCount)
        Main.cmbMode.SelectedItem = "CW"
        Assert.Equal({"VE3'W1AW", "W5XYZ"}, Calls())
    End Sub

    <Fact>
    Public Sub AwardSavedIsKeptInLogOnClosing()
        WriteLog(CardUsa & ";*_*_*_*_*")
        StartWith(MakeCards(Cards))

        SelectCard("K1ABC")
        Main.cmbStateId.SelectedItem = "TX"
        Main.cmbCounties.SelectedItem = "Travis"
        Main.txtPrefix.Text = "typed"
        Main.txtCq.Text = "5"
        Main.txtIota.Text = ""
        ' Saving stores the chosen state, county and CQ, and a blank IOTA is stored as "*". The
        ' log written on closing holds all five cards.
        Main.btnSave.PerformClick()
        ' Options saved after it reloads the window and keeps the award; the cards the log lacked
        ' are added.
        Main.mnuOptions.PerformClick()
        Run(Sub() Global.eQSLShow.My.MyProject.Forms.frmSetup.btnSave.PerformClick())
        Main.Close()

        Dim log() As String = File.ReadAllLines(Path.Combine(Service, "LogeQslcc.txt"))
        Assert.Equal(5, log.Length)
        Assert.Contains(CardUsa & ";TX_Travis_K1_5_*", log)
        Assert.Contains(CardCanada & ";*_*_*_*_*", log)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndWritesTheLog()
        StartWith(MakeCards(Cards))
        Dim window As frmMain = Main

        ' Exit disposes the window and writes one log line per card even though no log existed.
        window.mnuExit.PerformClick()

        Assert.True(window.IsDisposed)
        Assert.Equal(5, File.ReadAllLines(Path.Combine(Service, "LogeQslcc.txt")).Length)
    End Sub

    <Fact>
    Public Sub FileNamesToUpperRenamesCards()
        Dim folder As String = MakeCards("k1abc_20240315_1420_20m_ssb.png", "W5XYZ_20240316_0900_40M_CW.PNG")
        StartWith(folder)

        ' Card names in lower case are renamed in upper case, and names already in upper case stay
        ' as they are.
        Main.mnuFileToUpper.PerformClick()

        Assert.Equal({"K1ABC_20240315_1420_20M_SSB.PNG", "W5XYZ_20240316_0900_40M_CW.PNG"}, CardsIn(folder))
    End Sub

    <Fact>
    Public Sub BackupSaveCopiesLogAndBackupLoadReplacesIt()
        Dim folder As String = MakeCards(Cards)
        WriteLog(CardUsa & ";TX_Travis_K1_5_NA-001")
        StartWith(folder)

        Run(Sub() Main.mnuBackupSave.PerformClick())
        ' The name takes year, month and day without zero padding, so month 3 and day 5 give
        ' "-3-5".
        Dim backup As String = Path.Combine(Service, "LogeQslcc_" & Now.Year & "-" & Now.Month & "-" & Now.Day & ".bak")
        Assert.Equal({"Backup performed."}, Messages)
        Assert.Equal({CardUsa & ";TX_Travis_K1_5_NA-001"}, File.ReadAllLines(backup))

        File.WriteAllLines(backup, {CardUsa & ";CA_Marin_K1_3_*", CardCanada & ";*_*_*_*_*"})
        ' The backup path is queued in Answers before the load is clicked. Loading replaces the
        ' whole log, leaving two entries rather than one per card.
        Answers.Enqueue(backup)
        Run(Sub() Main.mnuBackupLoad.PerformClick())
        Assert.Equal(2, Glob.LogeQslcc.Count)
        Assert.Equal("CA_Marin_K1_3_*", Glob.LogeQslcc(CardUsa))
        SelectCard("K1ABC")
        Assert.Equal("Marin", Main.cmbCounties.SelectedItem)
    End Sub

    <Fact>
    Public Sub BackupSavedTwiceTheSameDayKeepsTheNewerLog()
        StartWith(MakeCards(Cards))

        ' No log file yet: it is written on closing.
        Run(Sub() Main.mnuBackupSave.PerformClick())
        ' The first save finds no log and only reports it. The next two fall on the same day, so
        ' the second overwrites the first backup with the newer log.
        WriteLog(CardUsa & ";TX_Travis_K1_5_NA-001")
        Run(Sub() Main.mnuBackupSave.PerformClick())
        WriteLog(CardUsa & ";CA_Marin_K1_3_*")
        Run(Sub() Main.mnuBackupSave.PerformClick())

        Assert.Equal({"File LogeQslcc.txt not found, nothing to back up.", "Backup performed.", "Backup performed."}, Messages)
        Dim backups() As String = Directory.GetFiles(Service, "*.bak")
        Assert.Single(backups)
        Assert.Equal({CardUsa & ";CA_Marin_K1_3_*"}, File.ReadAllLines(backups(0)))
    End Sub

End Class
