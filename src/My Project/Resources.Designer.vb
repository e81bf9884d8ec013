Namespace My.Resources

    ''' <summary>
    ''' The images of the toolbars and the database schema (ImportSql) that frmSetting runs.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Raltavel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Image(ByVal Name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(Name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property hourglass_run() As Global.System.Drawing.Bitmap
            Get
                Return Image("hourglass_run")
            End Get
        End Property

        Friend ReadOnly Property hourglass_stop() As Global.System.Drawing.Bitmap
            Get
                Return Image("hourglass_stop")
            End Get
        End Property

        Friend ReadOnly Property gear() As Global.System.Drawing.Bitmap
            Get
                Return Image("gear")
            End Get
        End Property

        Friend ReadOnly Property old_view_refresh() As Global.System.Drawing.Bitmap
            Get
                Return Image("old_view_refresh")
            End Get
        End Property

        Friend ReadOnly Property Page() As Global.System.Drawing.Bitmap
            Get
                Return Image("Page")
            End Get
        End Property

        Friend ReadOnly Property Folder() As Global.System.Drawing.Bitmap
            Get
                Return Image("Folder")
            End Get
        End Property

        Friend ReadOnly Property Search() As Global.System.Drawing.Bitmap
            Get
                Return Image("Search")
            End Get
        End Property

        Friend ReadOnly Property ImportSql() As String
            Get
                Return ResourceManager.GetString("ImportSql")
            End Get
        End Property
    End Module
End Namespace
