Imports System.Drawing
Imports System.Linq
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows as a user would: a fresh Documents folder for each test, and the
''' message boxes and file dialogs answered while an action runs.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Protected Messages As New List(Of String)
    ''' <summary>Answers in order: a button text for a message box, a path for a file dialog.</summary>
    Protected Answers As New Queue(Of String)
    ''' <summary>Called with the next window of the program shown as a dialog (ShowDialog).</summary>
    Protected Dialog As Action(Of Form)
    Protected Home As String

    Protected Sub New()
        Home = Path.Combine(Path.GetTempPath(), "eqslshow-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Home)
        ' The program runs once a process: what one window of a test loaded is cleared for the next.
        Glob.UserPath = Home
        Glob.PathService = String.Empty
        Glob.LogeQslcc.Clear()
        Glob.dicStates.Clear()
        Glob.dicCounties.Clear()
        Glob.TotalCounties = 0
        Glob.lstCountry.Clear()
        Glob.eQslArchiveListFields = New String(0, 6) {}
    End Sub

    Protected ReadOnly Property Main As frmMain
        Get
            Return Global.eQSLShow.My.MyProject.Forms.frmMain
        End Get
    End Property

    Protected ReadOnly Property Service As String
        Get
            Return Path.Combine(Home, "eQSLShow")
        End Get
    End Property

    ''' <summary>Writes cards of one colour into a new folder; returns it with the "\" that Options adds.</summary>
    Protected Function MakeCards(ByVal ParamArray names() As String) As String
        Dim folder As String = Path.Combine(Home, "cards")
        Directory.CreateDirectory(folder)
        For Each name As String In names
            Using card As New Bitmap(40, 20)
                Using g As Graphics = Graphics.FromImage(card)
                    g.Clear(Color.FromArgb(100, 50, 200))
                End Using
                card.Save(Path.Combine(folder, name), Imaging.ImageFormat.Png)
            End Using
        Next
        Return folder & "\"
    End Function

    ''' <summary>The file names in a card folder, sorted.</summary>
    Protected Function CardsIn(ByVal folder As String) As List(Of String)
        Dim names As New List(Of String)
        For Each card As String In Directory.GetFiles(folder.TrimEnd("\"c))
            names.Add(Path.GetFileName(card))
        Next
        names.Sort()
        Return names
    End Function

    ''' <summary>Writes LogeQslcc.txt in the service folder, as a closing of the program left it.</summary>
    Protected Sub WriteLog(ByVal ParamArray lines() As String)
        Directory.CreateDirectory(Service)
        File.WriteAllLines(Path.Combine(Service, "LogeQslcc.txt"), lines)
    End Sub

    ''' <summary>Starts the main window on a card folder, as Options left it.</summary>
    Protected Sub StartWith(ByVal folder As String)
        Directory.CreateDirectory(Service)
        Settings.SetSetting("Path Directory eQSL", folder)
        Run(Sub() Main.Show())
    End Sub

    ''' <summary>Runs an action, answering each message box and file dialog it opens.</summary>
    Protected Sub Run(ByVal action As Action)
        Using timer As New Timer()
            timer.Interval = 50
            AddHandler timer.Tick, AddressOf Answer
            timer.Start()
            action()
            Application.DoEvents()
        End Using
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case window.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(window.GetType().GetField("msgbox_text", Hidden).GetValue(window)))
                    Dim text As String = If(Answers.Count > 0, Answers.Dequeue(), "OK")
                    Dim buttons() As Button = window.GetType().GetField("buttons", Hidden).GetValue(window)
                    buttons.First(Function(b) b IsNot Nothing AndAlso b.Text = text).PerformClick()
                Case "DialogForm"
                    Dim dialog As Object = window.GetType().GetField("owner", Hidden).GetValue(window)
                    Dim fileDialog As Type = GetType(FileDialog)
                    CType(fileDialog.GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = Answers.Dequeue()
                    CType(fileDialog.GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
                Case Else
                    If window.Modal AndAlso window.Visible AndAlso Dialog IsNot Nothing Then
                        ' Once, and after this tick: what the dialog opens is answered by later ticks.
                        window.BeginInvoke(Dialog, window)
                        Dialog = Nothing
                    End If
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList()
            window.Dispose()
        Next
        Application.DoEvents()
    End Sub

End Class
