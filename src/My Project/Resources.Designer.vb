Namespace My.Resources

    ''' <summary>
    ''' The program's resources: the lists of US states, US counties and DXCC entities.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("eQSLShow.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>DXCC entities, one a line, 13 fields separated by ";".</summary>
        Friend ReadOnly Property DxccList() As String
            Get
                Return ResourceManager.GetString("DxccList")
            End Get
        End Property

        ''' <summary>US counties, one a line: County_ST;ST.</summary>
        Friend ReadOnly Property UsaCountiesList() As String
            Get
                Return ResourceManager.GetString("UsaCountiesList")
            End Get
        End Property

        ''' <summary>US states, one a line: ST;State name.</summary>
        Friend ReadOnly Property UsaStateList() As String
            Get
                Return ResourceManager.GetString("UsaStateList")
            End Get
        End Property

    End Module

End Namespace
