Imports System.ComponentModel
Imports System.IO
Imports Infragistics.Win.UltraWinGrid

Namespace Global.ZALBEREN.CustomControls

    ''' <summary>
    ''' A grid that keeps its column layout (width, order, hidden) in LayoutFile, in the user's
    ''' application data folder: SaveLayout writes it, and the grid puts it back when it next shows
    ''' its data.
    ''' </summary>
    Public Class UltraGridCustom
        Inherits UltraGrid

        ''' <summary>
        ''' Only a file name, combined under ApplicationData\DbAFixEntry. When it is empty or
        ''' Nothing, the grid neither saves nor restores a layout.
        ''' </summary>
        Public Property LayoutFile As String

        ''' <summary>
        ''' Adding the grid to the designer's container lets the container dispose it along with the
        ''' form's other components.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Private ReadOnly Property LayoutPath() As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "DbAFixEntry", LayoutFile)
            End Get
        End Property

        ''' <summary>
        ''' Writes one Column element per column of the first band, recording key, width, visible
        ''' position and hidden flag. The folder is created first, because Save fails when the
        ''' directory does not exist.
        ''' </summary>
        Public Sub SaveLayout()
            If String.IsNullOrEmpty(LayoutFile) Then Return
            Dim layout As New XElement("Layout")
            For Each column As UltraGridColumn In DisplayLayout.Bands(0).Columns
                layout.Add(New XElement("Column", New XAttribute("Key", column.Key), New XAttribute("Width", column.Width),
                                        New XAttribute("Position", column.Header.VisiblePosition), New XAttribute("Hidden", column.Hidden)))
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(LayoutPath))
            layout.Save(LayoutPath)
        End Sub

        ''' <summary>
        ''' Restores the layout each time data binding completes, so a reload puts the saved widths
        ''' back. With no file yet, the grid keeps its default layout.
        ''' </summary>
        Protected Overrides Sub OnDataBound()
            If String.IsNullOrEmpty(LayoutFile) OrElse Not File.Exists(LayoutPath) Then Return
            For Each saved As XElement In XElement.Load(LayoutPath).Elements("Column")
                Dim column As UltraGridColumn = DisplayLayout.Bands(0).Columns(CStr(saved.@Key))
                If column IsNot Nothing Then
                    column.Width = CInt(saved.@Width)
                    column.Header.VisiblePosition = CInt(saved.@Position)
                    column.Hidden = CBool(saved.@Hidden)
                End If
            Next
        End Sub
    End Class

End Namespace
