' Shows failed-entry messages in a grid. The user can tick a Selected box on each row, hide rows
' whose Source lacks a search text, export rows to PDF or Excel, and delete ticked messages.
' LoadMessageGrid builds a new DataTable from a client-side message store, read through
' GetFailedEntryMessageCount and GetFailedEntryMessageN. It can reload that store through
' FixEntryListForm.connection first, then binds the table to MessageGrid and reapplies the source
' filter. The toolbar and key handlers all work on the Selected column. Deletion sends the
' Position values, which are store indexes, and then reloads with a refresh so the indexes match
' the store again. A nested filter condition makes date filters compare whole days, and the window
' placement is kept in the registry.
Imports SyriRia
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Globalization
Imports DbArchive
Imports System.ComponentModel
Imports System.Data
Imports ZALBEREN.Globalization
Public Class FEMessageForm
    Inherits BaseForm

    ''' <summary>
    ''' Rebuilds the grid data from scratch on every call. When refreshClientData is True it first
    ''' reloads the message store; otherwise it reuses what the store already holds. Position
    ''' receives the store index i, and the delete action sends that index back, so each row must
    ''' stay tied to the index it was read from.
    ''' </summary>
    Private Sub LoadMessageGrid(ByVal refreshClientData As Boolean)
        Dim IdColumn As System.Data.DataColumn
        Dim ErrorColumn As System.Data.DataColumn
        Dim porth As System.Data.DataColumn
        Dim sourceh As System.Data.DataColumn
        Dim selectedh As System.Data.DataColumn
        Dim timeh As System.Data.DataColumn
        Dim userh As System.Data.DataColumn
        Dim commenth As System.Data.DataColumn
        ' One FailedEntry is passed to GetFailedEntryMessageN for every index, and its fields are
        ' copied into a new row right after each call.
        Dim failedEntry = New FailedEntry
        Dim i As Integer
        Dim MyDataTable = New System.Data.DataTable("DllData")

        'Create Position column.
        IdColumn = New System.Data.DataColumn("Position")
        ' Position is typed as String although it holds an integer index; the delete action
        ' converts it back with CInt.
        IdColumn.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(IdColumn)

        'Create Source column.
        sourceh = New System.Data.DataColumn("Source")
        sourceh.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(sourceh)

        'Create Time column.
        timeh = New System.Data.DataColumn("Time")
        timeh.DataType = System.Type.GetType("System.DateTime")
        MyDataTable.Columns.Add(timeh)

        'Create Selected column.
        selectedh = New System.Data.DataColumn("Selected")
        selectedh.DataType = System.Type.GetType("System.Boolean")
        MyDataTable.Columns.Add(selectedh)

        'create Port Column
        porth = New System.Data.DataColumn("Port")
        porth.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(porth)

        'create Error column
        ErrorColumn = New System.Data.DataColumn("Error")
        ErrorColumn.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(ErrorColumn)

        'create user column
        userh = New System.Data.DataColumn("User")
        userh.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(userh)

        'create comment column
        commenth = New System.Data.DataColumn("Comment")
        commenth.DataType = System.Type.GetType("System.String")
        MyDataTable.Columns.Add(commenth)

        'Set appropriate column formats
        Dim ci = New CultureInfo(System.Threading.Thread.CurrentThread.CurrentCulture.Name)
        Dim ti As DateTimeFormatInfo = ci.DateTimeFormat
        MessageGrid.DisplayLayout.Bands(0).Columns("Time").Format = ti.ShortDatePattern + " " + ti.ShortTimePattern

        If refreshClientData Then
            'GetMsg to the client dictionary
            Dim errstr As String
            ' Any reply other than the exact text "OK" is shown as the error. The method then
            ' exits before rebinding, so the grid keeps its previous rows.
            errstr = GetFailedEntryMessages(FixEntryListForm.connection, 65535)
            If errstr <> "OK" Then
                MsgBox(errstr)
                Exit Sub
            End If
        End If

        'Fill rows with values
        For i = 0 To GetFailedEntryMessageCount() - 1
            'GetMsg a specific index message from the client dictionary and place in failed entry data struct
            If GetFailedEntryMessageN(i, failedEntry) = 0 Then
                MsgBox(MessageFactory.GetString("ErrorGetFailedMessage"))
                Exit Sub
            End If

            ' The raw eTime becomes a real DateTime here. DateFilterCondition below casts Time
            ' cell values to DateTime, so it depends on this.
            Dim failedTime As DateTime = ConvDate(failedEntry.eTime)

            Dim r As DataRow = MyDataTable.NewRow
            r("Position") = i
            r("Source") = failedEntry.source
            r("Time") = failedTime
            ' Every loaded row starts unticked, so ticks are lost on each reload, including the
            ' reload after a delete.
            r("Selected") = 0
            r("Port") = failedEntry.port
            r("Error") = failedEntry.errorStr
            r("User") = failedEntry.archUser
            r("Comment") = failedEntry.comment
            MyDataTable.Rows.Add(r)
        Next i
        ' Binding replaces all grid rows. Rows hidden by an earlier filter pass are gone, so the
        ' filter below must run again after every load.
        MessageGrid.DataSource = MyDataTable

        'Execute the Source filter
        Dim f As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim tb As Infragistics.Win.UltraWinToolbars.TextBoxTool

        ' These keys must match the tool keys defined on TmrMenu, or the lookup and cast fail.
        f = CType(TmrMenu.Tools("SourceFilterButton"), Infragistics.Win.UltraWinToolbars.StateButtonTool)
        tb = CType(TmrMenu.Tools("SourceFilterTextBox"), Infragistics.Win.UltraWinToolbars.TextBoxTool)

        ' The match ignores case and looks for the text anywhere in Source. With filter text
        ' "port", a Source of "ImportJob" gives InStr = 3 and stays visible, while "Main" gives 0
        ' and is hidden. Rows are only ever hidden here; they become visible again because the
        ' next load creates new rows.
        If (f.Checked And tb.Text <> String.Empty) Then
            i = 0

            ' Rows.Count is read again on each pass, and both branches advance i by one.
            Do While i < MessageGrid.Rows.Count
                If InStr(CStr(MessageGrid.Rows(i).Cells("Source").Value), tb.Text, CompareMethod.Text) = 0 Then
                    MessageGrid.Rows(i).Hidden = True
                    i = i + 1
                Else
                    i = i + 1
                End If
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Registers the form with UIFactory and then shows whatever the store already holds, without a
    ''' refresh. After that, the toolbar tooltips are filled with translated captions.
    ''' </summary>
    Private Sub FEMessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UIFactory.Instance.AddForm(Me)

        'load the messages
        LoadMessageGrid(False)

        'Translate Menu
        TmrMenu.Tools("SelectAllMessagesButton").SharedProps.ToolTipText = UIFactory.GetString("FEMessageForm.SelectAllMessagesButton.Caption")
        TmrMenu.Tools("UnselectAllMessagesButton").SharedProps.ToolTipText = UIFactory.GetString("FEMessageForm.UnselectAllMessagesButton.Caption")
        TmrMenu.Tools("ExportMessagesButton").SharedProps.ToolTipText = UIFactory.GetString("FEMessageForm.ExportMessagesButton.Caption")
        TmrMenu.Tools("MessageDeleteButton").SharedProps.ToolTipText = UIFactory.GetString("FEMessageForm.MessageDeleteButton.Caption")

    End Sub

    ''' <summary>
    ''' Ctrl+A ticks every row. Enter or Space flips the tick only on rows the grid itself has
    ''' highlighted, which is separate from the Selected column. Boolean.Parse reads the cell Text,
    ''' so that text must be "True" or "False".
    ''' </summary>
    Private Sub MessageGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageGrid.KeyUp

        Dim i As Integer
        'key'a' select all
        If e.Control And e.KeyCode = Keys.A Then
            For i = 0 To MessageGrid.Rows.Count - 1
                MessageGrid.Rows(i).Cells("Selected").Value = True
            Next i
        ElseIf (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Space) Then
            For i = 0 To MessageGrid.Rows.Count - 1
                If MessageGrid.Rows(i).Selected = True Then
                    MessageGrid.Rows(i).Cells("Selected").Value = Not Boolean.Parse(MessageGrid.Rows(i).Cells("Selected").Text)
                End If
            Next i
        Else
            e.Handled = False
        End If

    End Sub

    Private Sub MessageGrid_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles MessageGrid.CellChange

        ' Every edit in a cell, such as clicking a Selected checkbox, toggles the grid's selection
        ' state for the active cell.
        MessageGrid.PerformAction(UltraGridAction.ToggleCellSel)

    End Sub


    Private Sub MessageGrid_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
    End Sub
    ''' <summary>
    ''' Fires on any tool value change, such as typing in SourceFilterTextBox. It reloads and
    ''' refilters only while SourceFilterButton is checked. Unchecking is handled by ToolClick,
    ''' whose reload then leaves every row visible.
    ''' </summary>
    Private Sub TmrMenu_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles TmrMenu.ToolValueChanged
        Dim f As Infragistics.Win.UltraWinToolbars.StateButtonTool

        f = CType(TmrMenu.Tools("SourceFilterButton"), Infragistics.Win.UltraWinToolbars.StateButtonTool)

        If f.Checked = True Then
            LoadMessageGrid(False)
        End If
    End Sub

    Private Sub TmrMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles TmrMenu.ToolClick
        Dim i, c, selectionCode As Integer

        Select Case e.Tool.Key
            ' Clicking the text box does nothing; changes to its text are handled by
            ' TmrMenu_ToolValueChanged.
            Case "SourceFilterTextBox"

            Case "SourceFilterButton"
                LoadMessageGrid(False)

            Case "SelectAllMessagesButton"                                 'select all messages
                For i = 0 To MessageGrid.Rows.Count - 1
                    MessageGrid.Rows(i).Cells("Selected").Value = True
                Next i

            Case "UnselectAllMessagesButton"                               'deselect all messages
                For i = 0 To MessageGrid.Rows.Count - 1
                    MessageGrid.Rows(i).Cells("Selected").Value = False
                Next i

            Case "ExportMessagesButton"                                  'export messages in view as pdf or xls
                Dim ExportDialog As System.Windows.Forms.DialogResult
                ' The ticked count chooses the export path. For example, with 10 rows and 3
                ' ticked, c = 3 and the user is asked. With 0 or 10 ticked, the whole MessageGrid
                ' is exported without asking.
                c = 0
                For i = 0 To MessageGrid.Rows.Count - 1
                    If MessageGrid.Rows(i).Cells("Selected").Text = "True" Then
                        c = c + 1
                    End If
                Next i
                If c <> 0 And c <> MessageGrid.Rows.Count Then
                    selectionCode = MsgBox(MessageFactory.GetString("MessageExportGrid"), MsgBoxStyle.YesNo)
                    If selectionCode = MsgBoxResult.Yes Then
                        ' On Yes, the ticked rows are copied into a separate table and bound to
                        ' UltraGrid1, so only they are exported. Every value is copied from the
                        ' cell Text, so Time holds the displayed, formatted string rather than a
                        ' DateTime.
                        Dim MyDataTable = New System.Data.DataTable("DllData")

                        'create Position column.
                        Dim posh = New System.Data.DataColumn("Position")
                        posh.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(posh)

                        'create Source column
                        Dim sourceh = New System.Data.DataColumn("Source")
                        sourceh.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(sourceh)

                        'create time column
                        Dim timeh = New System.Data.DataColumn("Time")
                        timeh.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(timeh)

                        'create selected column
                        Dim selectedh = New System.Data.DataColumn("Selected")
                        selectedh.DataType = System.Type.GetType("System.Boolean")
                        MyDataTable.Columns.Add(selectedh)

                        'create port header
                        Dim porth = New System.Data.DataColumn("Port")
                        porth.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(porth)

                        'create error header
                        Dim ErrorColumn = New System.Data.DataColumn("Error")
                        ErrorColumn.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(ErrorColumn)

                        'create user header
                        Dim userh = New System.Data.DataColumn("User")
                        userh.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(userh)

                        'create comment header
                        Dim commenth = New System.Data.DataColumn("Comment")
                        commenth.DataType = System.Type.GetType("System.String")
                        MyDataTable.Columns.Add(commenth)

                        'select rows that are highlighted
                        c = 0
                        For i = 0 To MessageGrid.Rows.Count - 1
                            If MessageGrid.Rows(i).Cells("Selected").Text = "True" Then
                                Dim r As DataRow = MyDataTable.NewRow
                                r("Position") = MessageGrid.Rows(i).Cells("Position").Text
                                r("Source") = MessageGrid.Rows(i).Cells("Source").Text
                                r("Time") = MessageGrid.Rows(i).Cells("Time").Text
                                r("Selected") = MessageGrid.Rows(i).Cells("Selected").Text
                                r("Port") = MessageGrid.Rows(i).Cells("Port").Text
                                r("Error") = MessageGrid.Rows(i).Cells("Error").Text
                                r("User") = MessageGrid.Rows(i).Cells("User").Text
                                r("Comment") = MessageGrid.Rows(i).Cells("Comment").Text
                                MyDataTable.Rows.Add(r)
                            End If
                        Next i
                        UltraGrid1.DataSource = MyDataTable 'assign smaller table for display
                        ExportDialog = SaveFileDialog1.ShowDialog
                        If ExportDialog = Windows.Forms.DialogResult.OK Then
                            ' FilterIndex counts from 1. Index 2 exports PDF and any other index
                            ' exports Excel, so the order of the filters in SaveFileDialog1
                            ' decides which format is chosen.
                            If SaveFileDialog1.FilterIndex = 2 Then
                                UltraGridDocumentExporter1.Export(UltraGrid1, SaveFileDialog1.FileName, Infragistics.Win.UltraWinGrid.DocumentExport.GridExportFileFormat.PDF)
                            Else
                                UltraGridExcelExporter1.Export(UltraGrid1, SaveFileDialog1.FileName)
                            End If
                        End If
                    Else
                        ' On No, the full MessageGrid is exported in the same way.
                        ExportDialog = SaveFileDialog1.ShowDialog
                        If ExportDialog = Windows.Forms.DialogResult.OK Then
                            If SaveFileDialog1.FilterIndex = 2 Then
                                UltraGridDocumentExporter1.Export(MessageGrid, SaveFileDialog1.FileName, Infragistics.Win.UltraWinGrid.DocumentExport.GridExportFileFormat.PDF)
                            Else
                                UltraGridExcelExporter1.Export(MessageGrid, SaveFileDialog1.FileName)
                            End If
                        End If
                    End If
                ElseIf c = MessageGrid.Rows.Count Or c = 0 Then
                    ExportDialog = SaveFileDialog1.ShowDialog
                    If ExportDialog = Windows.Forms.DialogResult.OK Then
                        If SaveFileDialog1.FilterIndex = 2 Then
                            UltraGridDocumentExporter1.Export(MessageGrid, SaveFileDialog1.FileName, Infragistics.Win.UltraWinGrid.DocumentExport.GridExportFileFormat.PDF)
                        Else
                            UltraGridExcelExporter1.Export(MessageGrid, SaveFileDialog1.FileName)
                        End If
                    End If
                End If

            ' Makes two passes over the rows. The first counts the ticked rows to size the array,
            ' and the second stores the Position of each ticked row. For example, ticks on
            ' positions 1 and 4 give selectedMsgs = {1, 4}, which DeleteFEMessages receives with
            ' the connection.
            Case "MessageDeleteButton"                                   'delete selected messages
                Dim FlowRet As String
                Dim selectedcount As Integer
                selectedcount = 0
                'find number of selected rows
                For i = 0 To MessageGrid.Rows.Count - 1
                    If Boolean.Parse(MessageGrid.Rows(i).Cells("Selected").Text) = True Then
                        selectedcount = selectedcount + 1
                    End If
                Next i

                ' With nothing ticked, the handler leaves without calling DeleteFEMessages or
                ' reloading.
                If selectedcount = 0 Then
                    Exit Sub
                Else
                    'create list
                    Dim selectedMsgs(selectedcount - 1) As Integer
                    selectedcount = 0

                    For i = 0 To MessageGrid.Rows.Count - 1
                        If Boolean.Parse(MessageGrid.Rows(i).Cells("Selected").Text) = True Then
                            selectedMsgs(selectedcount) = CInt(MessageGrid.Rows(i).Cells("Position").Value)
                            selectedcount = selectedcount + 1
                        End If
                    Next i

                    'delete messages
                    FlowRet = DeleteFEMessages(FixEntryListForm.connection, selectedMsgs)
                    ' A reply other than "OK" is shown as an error, but the reload still runs.
                    If FlowRet <> "OK" Then
                        MsgBox(FlowRet)
                    End If
                    ' Reloads with a refresh so the grid and the Position indexes match the store
                    ' after the deletion.
                    LoadMessageGrid(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Wraps a grid filter condition so that date comparisons ignore the time of day. For example,
    ''' with Equals, a row time of 14:30 matches a compare value of midnight on the same day.
    ''' </summary>
    Friend Class DateFilterCondition
        Inherits FilterCondition
        Dim _originalFilterCondition As FilterCondition
        Public Sub New(ByVal originalFilterCondition As FilterCondition)
            ' The base keeps the original's column, operator and compare value. The original is
            ' also kept so its operator can be read in MeetsCriteria.
            MyBase.New(originalFilterCondition.Column, originalFilterCondition.ComparisionOperator, originalFilterCondition.CompareValue)
            _originalFilterCondition = originalFilterCondition
        End Sub
        Public Overrides Function MeetsCriteria(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean
            ' Only DateTime compare values are handled here. Any other compare value falls through
            ' to the standard comparison in the base class.
            If TypeOf Me.CompareValue Is DateTime Then
                Dim date1 As DateTime
                date1 = DirectCast(CompareValue, DateTime)
                If _originalFilterCondition.ComparisionOperator = FilterComparisionOperator.GreaterThan Then
                    ' Each branch compares only the Date parts of the cell value and the compare
                    ' value. The cell value is cast to DateTime, which holds for the Time column
                    ' loaded by LoadMessageGrid.
                    Return DirectCast(row.Cells(Column).Value, DateTime).Date > date1.Date
                ElseIf _originalFilterCondition.ComparisionOperator = FilterComparisionOperator.GreaterThanOrEqualTo Then
                    Return DirectCast(row.Cells(Column).Value, DateTime).Date >= date1.Date
                ElseIf _originalFilterCondition.ComparisionOperator = FilterComparisionOperator.LessThan Then
                    Return DirectCast(row.Cells(Column).Value, DateTime).Date < date1.Date
                ElseIf _originalFilterCondition.ComparisionOperator = FilterComparisionOperator.LessThanOrEqualTo Then
                    Return DirectCast(row.Cells(Column).Value, DateTime).Date <= date1.Date
                ElseIf _originalFilterCondition.ComparisionOperator = FilterComparisionOperator.NotEquals Then
                    Return date1.Date <> DirectCast(row.Cells(Column).Value, DateTime).Date
                Else
                    Return date1.Date = DirectCast(row.Cells(Column).Value, DateTime).Date
                End If
            Else
                Return MyBase.MeetsCriteria(row)
            End If
        End Function
    End Class
    Private Sub MessageGrid_BeforeRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterChangedEventArgs) Handles MessageGrid.BeforeRowFilterChanged
        ' Runs before a new filter takes effect. For DateTime columns, each condition is replaced
        ' by a DateFilterCondition wrapping it. The conditions are copied out first, because the
        ' collection is cleared before the wrapped versions are added back in their original
        ' order.
        If e.NewColumnFilter.Column.DataType Is GetType(DateTime) Then
            Dim oldConditions = e.NewColumnFilter.FilterConditions.All
            Dim ix As Integer
            e.NewColumnFilter.FilterConditions.Clear()
            For ix = 0 To oldConditions.Length - 1
                Dim oldFilter As FilterCondition = CType(oldConditions(ix), FilterCondition)
                e.NewColumnFilter.FilterConditions.Add(New DateFilterCondition(oldFilter))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores position, size and window state from the registry. Left 300, Top 200, Height 478
    ''' and Width 738 are used when no value has been saved. The state is cast back from the integer
    ''' that SaveFormState writes.
    ''' </summary>
    Protected Overrides Sub LoadFormState()
        Me.Left = RegEdit.GetSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Left", 300)
        Me.Top = RegEdit.GetSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Top", 200)
        Me.Height = RegEdit.GetSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Height", 478)
        Me.Width = RegEdit.GetSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Width", 738)
        Dim st As FormWindowState = CType(RegEdit.GetSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "State", FormWindowState.Normal), FormWindowState)
        Me.WindowState = st
    End Sub

    ''' <summary>
    ''' Saves the grid layout. Position and size are saved only in the Normal state, so the bounds
    ''' of a maximized or minimized window do not replace the normal ones. The window state is
    ''' always saved as an integer.
    ''' </summary>
    Protected Overrides Sub SaveFormState()
        MessageGrid.SaveLayout()
        If Me.WindowState = FormWindowState.Normal Then
            RegEdit.SaveSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Left", Me.Left)
            RegEdit.SaveSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Top", Me.Top)
            RegEdit.SaveSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Height", Me.Height)
            RegEdit.SaveSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "Width", Me.Width)
        End If
        RegEdit.SaveSetting("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm", "State", CType(Me.WindowState, Integer))
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer. 
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' F1 or F2 opens help for topic "11", passing the key name "F1" or "F2". Marking the event
    ''' handled stops further processing of that key.
    ''' </summary>
    Private Sub FEMessageForm_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If (e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F2) Then
            Dim key As String = e.KeyCode.ToString()
            HelpFile.GetHelp(Me, "11", "", key)
            e.Handled = True
        End If
    End Sub

End Class
