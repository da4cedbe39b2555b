Namespace My.Resources

    ''' <summary>
    ''' The program's images and icon, read from My\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DbAFixEntry.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property V1_Document_Archiving_Icon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("V1_Document_Archiving_Icon"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property SelectAllMessagesButton() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SelectAllMessagesButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UnselectAllMessagesButton() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UnselectAllMessagesButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExportMessagesButton() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ExportMessagesButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MessageDeleteButton() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MessageDeleteButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SourceFilterButton() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SourceFilterButton"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
