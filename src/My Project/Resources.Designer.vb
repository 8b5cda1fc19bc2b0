Namespace My.Resources

    ''' <summary>
    ''' Strings kept in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LengthWise.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Website() As String
            Get
                Return ResourceManager.GetString("Website")
            End Get
        End Property

        Friend ReadOnly Property ErrorMessage() As String
            Get
                Return ResourceManager.GetString("ErrorMessage")
            End Get
        End Property

        Friend ReadOnly Property DiagnosticMessage() As String
            Get
                Return ResourceManager.GetString("DiagnosticMessage")
            End Get
        End Property
    End Module

End Namespace
