Imports System.Drawing
Imports System.Net

''' <summary>The eQSL.cc stand-in of stubs/, started on a free port of 127.0.0.1 for the tests of a class.</summary>
Public Class EqslStandIn
    Implements IDisposable

    Public ReadOnly Url As String
    Private ReadOnly Site As Process

    Public Sub New()
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()

        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Site = Process.Start(New ProcessStartInfo("mono", String.Join(" ", Path.Combine(folder, "eQslStandIn.exe"), port, "IZ1ABC", "secret", Path.Combine(folder, "inbox.adi"))) With {.UseShellExecute = False})
        Url = "http://127.0.0.1:" & port
        ' Connecting is tried up to 100 times, 100 ms apart, so the tests wait about ten seconds
        ' for the site to listen. If it never does, the loop ends silently.
        For tries As Integer = 1 To 100
            Try
                Using client As New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Site.Kill()
    End Sub

End Class

Public Class SyncTests
    Inherits Ui
    Implements IClassFixture(Of EqslStandIn)

    Private ReadOnly Site As EqslStandIn
    Private ReadOnly Folder As String

    Public Sub New(ByVal site As EqslStandIn)
        Me.Site = site
        Folder = MakeCards("K1ABC_20240315_1420_20M_SSB.PNG")
        Directory.CreateDirectory(Service)
        Settings.SetSetting("Url eQSL", site.Url)
        Settings.SetSetting("User eQSL", "IZ1ABC")
    End Sub

    Private Sub Sync()
        ' Empty start and end dates ask for the whole period. Message boxes the sync opens are
        ' answered by `Run`'s timer.
        Dialog = Sub(window)
                     Dim period As frmInputPeriod = window
                     period.mtbStartPeriod.Text = ""
                     period.mtbEndPeriod.Text = ""
                     period.btnOk.PerformClick()
                 End Sub
        Run(Sub() Main.mnuSync.PerformClick())
    End Sub

    <Fact>
    Public Sub SyncDownloadsInboxAndMissingCards()
        Settings.SetSetting("Password eQSL", "secret")
        ' The award is saved before the sync so the test can check that the sync keeps it.
        StartWith(Folder)
        ' An award saved before the sync is kept.
        Main.txtCq.Text = "5"
        Main.btnSave.PerformClick()

        Sync()

        Dim cards() As String = {"IK2AAA_20240402_0915_20M_FT8.PNG", "K1ABC_20240315_1420_20M_SSB.PNG", "VE3'W1AW_20240315_1530_40M_CW.PNG", "W5XYZ_20240610_2010_40M_CW.PNG"}
        Assert.Equal(cards, CardsIn(Folder))
        Dim log As New List(Of String)(File.ReadAllLines(Path.Combine(Service, "LogeQslcc.txt")))
        log.Sort()
        ' Each log line is a card name plus five fields. Only K1ABC's fourth field holds the 5
        ' typed into `txtCq`.
        Assert.Equal(Array.ConvertAll(cards, Function(card) card & If(card.StartsWith("K1ABC"), ";*_*_*_5_*", ";*_*_*_*_*")), log)
        Assert.Equal({"Record read and saved: 4" & vbNewLine & "Press OK to continue sincronyze"}, Messages)
        Assert.Equal("", File.ReadAllText(Path.Combine(Service, "LogError.txt")))
        ' The card already in the folder is kept; the others are the site's.
        Using card As New Bitmap(Path.Combine(Folder.TrimEnd("\"c), "K1ABC_20240315_1420_20M_SSB.PNG"))
            Assert.Equal(40, card.Width)
        End Using
        Using card As New Bitmap(Path.Combine(Folder.TrimEnd("\"c), "VE3'W1AW_20240315_1530_40M_CW.PNG"))
            Assert.Equal(528, card.Width)
        End Using
        Assert.Equal(4, Main.gridQso.RowCount)
    End Sub

    <Fact>
    Public Sub SyncWithWrongPasswordDownloadsNothing()
        Settings.SetSetting("Password eQSL", "wrong")
        StartWith(Folder)

        Sync()

        ' With the wrong password, nothing changes: the folder keeps its single card and no ADIF
        ' file is written.
        Assert.Equal({"Error to download file Adif from eQsl.cc, check period date"}, Messages)
        Assert.Equal({"K1ABC_20240315_1420_20M_SSB.PNG"}, CardsIn(Folder))
        Assert.False(File.Exists(Path.Combine(Service, "eQslAdif.txt")))
    End Sub

    <Fact>
    Public Sub PeriodAndQthNicknameLimitTheInbox()
        ' The classes are called directly, without the window, so the globals the window would set
        ' are set by hand.
        Glob.PathService = Service
        Glob.urleQsl = Site.Url
        Dim eQsl As New ClasseQslConnect
        Dim adif As New ClassADIF

        ' Dates are given month first. The window from 15 March to 2 April leaves out W5XYZ, dated
        ' 10 June.
        Assert.Equal("OK", eQsl.GetFileAdif("IZ1ABC", "secret", "03/15/2024", "04/02/2024"))
        adif.ParseFile(Path.Combine(Service, "eQslAdif.txt"))
        Assert.Equal({"K1ABC_20240315_1420_20M_SSB.PNG", "VE3'W1AW_20240315_1530_40M_CW.PNG", "IK2AAA_20240402_0915_20M_FT8.PNG"}, Glob.LogeQslcc.Keys)

        Glob.LogeQslcc.Clear()
        ' "Home" limits the inbox to that QTH nickname. It is reset in `Finally` because `Glob` is
        ' shared by the tests of the process.
        Glob.userMultiple = "Home"
        Try
            Assert.Equal("OK", eQsl.GetFileAdif("IZ1ABC", "secret", "", ""))
        Finally
            Glob.userMultiple = String.Empty
        End Try
        adif.ParseFile(Path.Combine(Service, "eQslAdif.txt"))
        Assert.Equal({"IK2AAA_20240402_0915_20M_FT8.PNG"}, Glob.LogeQslcc.Keys)

        ' The header's end on the first line, or no header at all: the record is read all the same.
        Dim record As String = "<CALL:5>W5XYZ<QSO_DATE:8>20240610<TIME_ON:4>2010<BAND:3>40M<MODE:2>CW<EOR>"
        For Each lines() As String In {New String() {"<EOH>", record}, New String() {record}}
            Glob.LogeQslcc.Clear()
            File.WriteAllLines(Path.Combine(Service, "eQslAdif.txt"), lines)
            Run(Sub() adif.ParseFile(Path.Combine(Service, "eQslAdif.txt")))
            Assert.Equal({"W5XYZ_20240610_2010_40M_CW.PNG"}, Glob.LogeQslcc.Keys)
        Next
        ' Parsing either file shows no message box.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CardImageIsSavedUnderItsFileName()
        Glob.urleQsl = Site.Url
        Dim eQsl As New ClasseQslConnect
        Dim result As String = Nothing

        Run(Sub() result = eQsl.GeteQslImage("IZ1ABC", "secret", "VE3'W1AW_20240315_1530_40M_CW.PNG", Folder))
        Assert.Equal("OK", result)
        Assert.Contains("VE3'W1AW_20240315_1530_40M_CW.PNG", CardsIn(Folder))

        ' A QSO the inbox lacks: the site's error is shown and nothing is saved.
        Run(Sub() result = eQsl.GeteQslImage("IZ1ABC", "secret", "VE3'W1AW_20240315_1530_20M_CW.PNG", Folder))
        Assert.Equal("", result)
        Assert.Equal(" No match on Username/Callsign/Band/Mode/Date", Messages(0).TrimEnd())
        ' Two cards: K1ABC from `MakeCards` and the VE3 card saved above.
        Assert.Equal(2, CardsIn(Folder).Count)
    End Sub

End Class
