''' <summary>
''' Values shared by the forms and the classes of the program.
''' </summary>
''' <remarks></remarks>
Module Glob

    ''' <summary>The user's Documents folder, under which the service folder lies.</summary>
    Public UserPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments

    ''' <summary>The service folder, user path \ product name \, set on loading frmMain.</summary>
    Public PathService As String = String.Empty

    'Settings, read in frmMain.Init
    Public pathDireQsl As String = String.Empty
    Public usereQsl As String = String.Empty
    Public passwordeQsl As String = String.Empty
    Public userMultiple As String = String.Empty
    ''' <summary>The eQSL.cc site, setting "Url eQSL" when it is set.</summary>
    Public urleQsl As String = "https://www.eqsl.cc"

    'Period asked by frmInputPeriod, in the form eQSL.cc takes (mm/dd/yyyy)
    Public StartPeriod As String = String.Empty
    Public EndPeriod As String = String.Empty

    ''' <summary>Card file name to award data State_County_Prefix_CQ_IOTA.</summary>
    Public LogeQslcc As New Dictionary(Of String, String)

    ''' <summary>State code to state name.</summary>
    Public dicStates As New Dictionary(Of String, String)

    ''' <summary>County_ST to state code.</summary>
    Public dicCounties As New Dictionary(Of String, String)

    ''' <summary>Number of counties in dicCounties.</summary>
    Public TotalCounties As Integer = 0

    ''' <summary>Country name to prefix regular expression.</summary>
    Public lstCountry As New Dictionary(Of String, String)

    ''' <summary>The DxccList lines, 13 fields each.</summary>
    Public lstDxcc(450, 12) As String

    ''' <summary>Card fields, filled by frmMain.PopolateArrayListeQsl; empty archive at start.</summary>
    Public eQslArchiveListFields(0, 6) As String

    ''' <summary>
    ''' The folder of Settings.xml: the service folder.
    ''' </summary>
    Public ReadOnly Property SettingsPath() As String
        Get
            Return UserPath & "\" & Application.ProductName
        End Get
    End Property

End Module
