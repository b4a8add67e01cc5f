Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to My Project/Resources.resx.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MHXX_savedataEditor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' アイテムマスタ: one item name a line, line N the name of item ID N.
        ''' </summary>
        Friend ReadOnly Property MHXX_item() As String
            Get
                Return ResourceManager.GetString("MHXX_item")
            End Get
        End Property
    End Module
End Namespace
