Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports DbAFixEntry
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own forms on an archive folder that each test writes and on a cleared registry.
''' </summary>
Public Class FixEntryTests
    ''' <summary>
    ''' The tests read settings back through these three keys. The constructor deletes their common
    ''' parent tree before each test, so every test starts with no saved settings, splitter or
    ''' layout codes, form bounds or window state.
    ''' </summary>
    Private Const Settings As String = "HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings"
    Private Const Layout As String = "HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout"
    Private Const FormKey As String = "HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\FEMessageForm"
    ' 2026-12-01 08:15, 2026-12-02 14:05 and 2026-12-02 23:30 UTC
    Private ReadOnly Times As Long() = {1796112900, 1796220300, 1796253000}
    ''' <summary>
    ''' Each archive line holds tab-separated fields in this order: Unix seconds, source, a number,
    ''' error text, a user and a last field. The first line has text in the last field; the other
    ''' two leave it empty. The tests expect the grid rows in this same order, so index 1 is the
    ''' "MailRoom" row.
    ''' </summary>
    Private ReadOnly Lines As String() = {
        Times(0) & vbTab & "ScanPort" & vbTab & "7001" & vbTab & "Index field missing" & vbTab & "jsmith" & vbTab & "note",
        Times(1) & vbTab & "MailRoom" & vbTab & "7002" & vbTab & "Duplicate reference" & vbTab & "akhan" & vbTab,
        Times(2) & vbTab & "SCANNER2" & vbTab & "7003" & vbTab & "Image unreadable" & vbTab & "system" & vbTab}
    ''' <summary>
    ''' Path of the archive file written for the current test; the delete test reads it back to
    ''' check which lines remain.
    ''' </summary>
    Private ReadOnly _entries As String

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. Test
    ''' parallelization is off because the environment variable, the shared connection field and the
    ''' registry are all process-wide. The folder name carries a new GUID, so runs never share an
    ''' archive file.
    ''' </summary>
    Public Sub New()
        Dim root As String = Path.Combine(Path.GetTempPath(), "FixEntryTests-" & Guid.NewGuid().ToString())
        Directory.CreateDirectory(root)
        _entries = Path.Combine(root, "failedentries.txt")
        File.WriteAllLines(_entries, Lines)
        Environment.SetEnvironmentVariable("DBARCHIVE_ROOT", root)
        ' Replaces the App.config value of the shared field before any form is created, so the
        ' main form's Load passes this server to GetFailedEntryMessages.
        FixEntryListForm.connection = "localhost:7000"
        ' With False as the second argument, DeleteSubKeyTree does not throw when the tree is
        ' absent, so this also works on a machine that has never saved settings.
        Registry.CurrentUser.DeleteSubKeyTree("Software\ElviRa\DbFixEntry", False)
    End Sub

    ''' <summary>
    ''' Starts the main form, which fetches the messages, then opens the message list.
    ''' </summary>
    Private Function OpenMessages() As FEMessageForm
        ' The order matters: showing the main form raises its Load, which calls
        ' GetFailedEntryMessages before the message form is built.
        Dim main As New FixEntryListForm
        main.Show()
        Dim form As New FEMessageForm
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' The test relies on the top dock area holding a ToolStrip as its first child. Any other child
    ''' type makes the CType throw InvalidCastException. PerformClick raises the same Click event a
    ''' user's click would.
    ''' </summary>
    Private Shared Sub ClickTool(ByVal form As FEMessageForm, ByVal key As String)
        Dim strip As ToolStrip = CType(form._FEMessageForm_Toolbars_Dock_Area_Top.Controls(0), ToolStrip)
        strip.Items(key).PerformClick()
    End Sub

    ''' <summary>
    ''' OnKeyUp is protected on Control, so reflection calls it on the grid to raise KeyUp without a
    ''' real keyboard. Keys.Control Or Keys.A arrives as KeyData with the Control modifier set.
    ''' </summary>
    Private Shared Sub KeyUpOnGrid(ByVal form As FEMessageForm, ByVal keys As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.MessageGrid, {New KeyEventArgs(keys)})
    End Sub

    ''' <summary>
    ''' Calls a private parameterless instance method of FEMessageForm by name. A misspelled name
    ''' makes GetMethod return Nothing, and the Invoke call then throws NullReferenceException.
    ''' </summary>
    Private Shared Sub CallHook(ByVal form As Form, ByVal name As String)
        GetType(FEMessageForm).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
    End Sub

    ''' <summary>
    ''' Returns one flag per row, in grid order, so an expected array such as {False, True, True} is
    ''' compared row by row.
    ''' </summary>
    Private Shared Function Ticked(ByVal form As FEMessageForm) As Boolean()
        Return Enumerable.Range(0, form.MessageGrid.Rows.Count).Select(Function(i) CBool(form.MessageGrid.Rows(i).Cells("Selected").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Counts only the visible rows of the inner DataGridView. The grid's own Rows collection still
    ''' holds rows hidden by a filter, as the source-filter test shows.
    ''' </summary>
    Private Shared Function ShownRows(ByVal form As FEMessageForm) As Integer
        Dim view As DataGridView = form.MessageGrid.Controls.OfType(Of DataGridView)().First()
        Return view.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible)
    End Function

    <Fact>
    Public Sub MessagesAreListedWithTheTimeInShortDateAndTime()
        Dim form As FEMessageForm = OpenMessages()
        Dim ti As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
        Assert.Equal(3, form.MessageGrid.Rows.Count)
        Assert.Equal("MailRoom", form.MessageGrid.Rows(1).Cells("Source").Text)
        ' The expected text converts Times(1) to local time and formats it with the current
        ' culture's short date, a space and its short time. The assertion therefore holds in any
        ' time zone or culture.
        Assert.Equal(DateTimeOffset.FromUnixTimeSeconds(Times(1)).LocalDateTime.ToString(ti.ShortDatePattern & " " & ti.ShortTimePattern), form.MessageGrid.Rows(1).Cells("Time").Text)
        Assert.Equal({False, False, False}, Ticked(form))
        Assert.True(form.MessageGrid.DisplayLayout.Bands(0).Columns("Position").Hidden)
        Assert.True(form.MessageGrid.DisplayLayout.Bands(0).Columns("Comment").Hidden)
        Assert.Equal("Select All Messages", form.TmrMenu.Tools("SelectAllMessagesButton").SharedProps.ToolTipText)
    End Sub

    <Fact>
    Public Sub SelectAllUnselectAllCtrlAAndEnterTickTheRows()
        Dim form As FEMessageForm = OpenMessages()
        ClickTool(form, "SelectAllMessagesButton")
        Assert.Equal({True, True, True}, Ticked(form))
        ClickTool(form, "UnselectAllMessagesButton")
        Assert.Equal({False, False, False}, Ticked(form))
        ' Ctrl+A ticks every row. With row 0 selected, Space toggles only that row: {True, True,
        ' True} becomes {False, True, True}.
        KeyUpOnGrid(form, Keys.Control Or Keys.A)
        Assert.Equal({True, True, True}, Ticked(form))
        form.MessageGrid.Rows(0).Selected = True
        KeyUpOnGrid(form, Keys.Space)
        Assert.Equal({False, True, True}, Ticked(form))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTickedEntriesFromTheArchiveAndReloads()
        Dim form As FEMessageForm = OpenMessages()
        ' Rows are ticked by writing the cell values directly. Deleting must rewrite the archive
        ' file so only Lines(1) remains, and must reload the grid down to that single row.
        form.MessageGrid.Rows(0).Cells("Selected").Value = True
        form.MessageGrid.Rows(2).Cells("Selected").Value = True
        ClickTool(form, "MessageDeleteButton")
        Assert.Equal({Lines(1)}, File.ReadAllLines(_entries))
        Assert.Equal(1, form.MessageGrid.Rows.Count)
        Assert.Equal("MailRoom", form.MessageGrid.Rows(0).Cells("Source").Text)
    End Sub

    <Fact>
    Public Sub SourceFilterKeepsRowsWhoseSourceHoldsTheTextInAnyCase()
        Dim form As FEMessageForm = OpenMessages()
        ' Checking the filter button and typing "scan" hides rows whose source lacks the text in
        ' any letter case. "ScanPort" and "SCANNER2" stay and "MailRoom" is hidden, giving {False,
        ' True, False}. Clicking the button again unchecks it and shows all three rows.
        CType(form.TmrMenu.Tools("SourceFilterButton"), StateButtonTool).Checked = True
        CType(form.TmrMenu.Tools("SourceFilterTextBox"), TextBoxTool).Text = "scan"
        Assert.Equal({False, True, False}, form.MessageGrid.Rows.Select(Function(r) r.Hidden).ToArray())
        ClickTool(form, "SourceFilterButton")
        Assert.Equal(3, ShownRows(form))
    End Sub

    <Fact>
    Public Sub DateFilterInTheFilterRowComparesWholeDays()
        Dim form As FEMessageForm = OpenMessages()
        ' The filter value is noon of the local day of Times(1), so its time of day differs from
        ' the row's. The expected count is worked out from Times in the local zone, because which
        ' rows share that day depends on the time zone.
        Dim day2 As Date = DateTimeOffset.FromUnixTimeSeconds(Times(1)).LocalDateTime.Date.AddHours(12)
        ' The test relies on the filter row being the grid's first Panel child, with a box named
        ' "Time". An "=" prefix gives an Equals comparison, and clearing the box drops the filter.
        Dim box As Control = form.MessageGrid.Controls.OfType(Of Panel)().First().Controls("Time")
        box.Text = "=" & day2.ToString(CultureInfo.CurrentCulture)
        Assert.Equal(Times.Count(Function(t) DateTimeOffset.FromUnixTimeSeconds(t).LocalDateTime.Date = day2.Date), ShownRows(form))
        box.Text = ""
        Assert.Equal(3, ShownRows(form))
    End Sub

    <Fact>
    Public Sub DateFilterConditionComparesCalendarDaysForEachOperator()
        ' Builds a standalone grid over a DataTable, so DateFilterCondition is checked without the
        ' archive. The second and third rows fall on the filter value's day at other hours, the
        ' first on the day before, the fourth on the day after. For example, Equals matches both
        ' middle rows even though neither has the filter's time.
        Dim grid As New UltraGrid
        Dim table As New DataTable
        table.Columns.Add("Time", GetType(DateTime))
        table.Columns.Add("Source", GetType(String))
        For Each d As DateTime In {#12/1/2026 10:00:00 PM#, #12/2/2026 8:00:00 AM#, #12/2/2026 11:00:00 PM#, #12/3/2026 1:00:00 AM#}
            table.Rows.Add(d, "ScanPort")
        Next
        grid.DataSource = table
        Dim column As UltraGridColumn = grid.DisplayLayout.Bands(0).Columns("Time")
        Dim expected As New Dictionary(Of FilterComparisionOperator, Boolean()) From {
            {FilterComparisionOperator.Equals, {False, True, True, False}},
            {FilterComparisionOperator.NotEquals, {True, False, False, True}},
            {FilterComparisionOperator.LessThan, {True, False, False, False}},
            {FilterComparisionOperator.LessThanOrEqualTo, {True, True, True, False}},
            {FilterComparisionOperator.GreaterThan, {False, False, False, True}},
            {FilterComparisionOperator.GreaterThanOrEqualTo, {False, True, True, True}}}
        For Each pair In expected
            Dim condition As New FEMessageForm.DateFilterCondition(New FilterCondition(column, pair.Key, #12/2/2026 3:30:00 PM#))
            Assert.Equal(pair.Value, grid.Rows.Select(Function(r) condition.MeetsCriteria(r)).ToArray())
        Next
        ' The same condition type on a string column: "scanport" equals "ScanPort", so this test
        ' expects text comparison to ignore case.
        Dim text As New FEMessageForm.DateFilterCondition(New FilterCondition(grid.DisplayLayout.Bands(0).Columns("Source"), FilterComparisionOperator.Equals, "scanport"))
        Assert.True(text.MeetsCriteria(grid.Rows(0)))
    End Sub

    <Fact>
    Public Sub BoundsAreSavedOnlyInTheNormalState()
        ' Opened from the main form's File menu; File > Exit closes it with the main form.
        Dim main As New FixEntryListForm
        main.Show()
        ' File item 0 opens the message form, owned by the main form. Item 3 is Exit: the main
        ' form's FormClosing closes owned forms first, which lets the message form write Left,
        ' Top, Width and Height.
        Dim file As ToolStripMenuItem = CType(main.MainMenuStrip.Items(0), ToolStripMenuItem)
        file.DropDownItems(0).PerformClick()
        Dim form As FEMessageForm = CType(main.OwnedForms(0), FEMessageForm)
        form.Bounds = New Rectangle(120, 90, 700, 400)
        file.DropDownItems(3).PerformClick()
        Assert.Equal({120, 90, 700, 400}, {"Left", "Top", "Width", "Height"}.Select(Function(n) CInt(Registry.GetValue(FormKey, n, 0))).ToArray())
        form = OpenMessages()
        Assert.Equal(New Rectangle(120, 90, 700, 400), form.Bounds)
        form.Close()
        ' Without a window manager a shown form can't be maximized: the hooks run on one not shown.
        form = New FEMessageForm With {.WindowState = FormWindowState.Maximized, .Bounds = New Rectangle(0, 0, 900, 600)}
        CallHook(form, "SaveFormState")
        Assert.Equal(700, CInt(Registry.GetValue(FormKey, "Width", 0)))
        Assert.Equal(CInt(FormWindowState.Maximized), CInt(Registry.GetValue(FormKey, "State", 0)))
        form = New FEMessageForm
        CallHook(form, "LoadFormState")
        Assert.Equal(FormWindowState.Maximized, form.WindowState)
    End Sub

    <Fact>
    Public Sub GridLayoutIsSavedOnCloseAndComesBack()
        Dim form As FEMessageForm = OpenMessages()
        ' The width is changed through the inner DataGridView and read back on the grid's band
        ' after reopening. The layout file sits under application data, which the constructor does
        ' not clear, so the last width written here carries into later tests and runs.
        form.MessageGrid.Controls.OfType(Of DataGridView)().First().Columns("Error").Width = 321
        form.Close()
        form = OpenMessages()
        Assert.Equal(321, form.MessageGrid.DisplayLayout.Bands(0).Columns("Error").Width)
        form.MessageGrid.DisplayLayout.Bands(0).Columns("Error").Width = 253
        form.Close()
    End Sub

    <Fact>
    Public Sub ConfigurationOkSavesTheSettingsAndResetsSplittersOnlyOnALayoutChange()
        ' Seeds the splitter value so the test can see whether OK resets it. With an empty
        ' registry the dialog opens at index 0 with row condensing on. OK writes the layout code,
        ' booleans as "TRUE" or "FALSE", and the shared condenseRows field.
        Registry.SetValue(Layout, "FixEntryFormSplitPos", "120")
        Using dialog As New ConfigurationDialog
            dialog.Show()
            Assert.Equal(0, dialog.OptionSet.CheckedIndex)
            Assert.True(dialog.CondenseFERowsCheckBox.Checked)
            dialog.OptionSet.CheckedIndex = 2
            dialog.CondenseFERowsCheckBox.Checked = False
            dialog.LockArchUserCheckBox.Checked = True
            dialog.OK_Button.PerformClick()
        End Using
        Assert.Equal("ILDR", Registry.GetValue(Layout, "FixEntryLayout", ""))
        Assert.Equal("0", Registry.GetValue(Layout, "FixEntryFormSplitPos", ""))
        Assert.Equal("FALSE", Registry.GetValue(Settings, "CondenseFERows", ""))
        Assert.Equal("TRUE", Registry.GetValue(Settings, "LockArchUser", ""))
        Assert.False(FixEntryListForm.condenseRows)

        ' Indices 2, 1, 3 and 0 map to ILDR, DTIB, ITDB and DLIR. Only the first pass keeps "120",
        ' because index 2 repeats the saved layout; every later pass changes the layout and resets
        ' the splitter to "0". The checkboxes reopen with the values saved earlier.
        Registry.SetValue(Layout, "FixEntryFormSplitPos", "120")
        For Each index In {2, 1, 3, 0}
            Using dialog As New ConfigurationDialog
                dialog.Show()
                Assert.False(dialog.CondenseFERowsCheckBox.Checked)
                Assert.True(dialog.LockArchUserCheckBox.Checked)
                dialog.OptionSet.CheckedIndex = index
                dialog.OK_Button.PerformClick()
            End Using
            Assert.Equal({"ILDR", "DTIB", "ITDB", "DLIR"}({2, 1, 3, 0}.ToList().IndexOf(index)), Registry.GetValue(Layout, "FixEntryLayout", ""))
            Assert.Equal(If(index = 2, "120", "0"), Registry.GetValue(Layout, "FixEntryFormSplitPos", ""))
        Next

        ' The dialog opens at index 0, which matches the saved DLIR. Cancel discards the switch to
        ' index 3.
        Using dialog As New ConfigurationDialog
            dialog.Show()
            Assert.Equal(0, dialog.OptionSet.CheckedIndex)
            dialog.OptionSet.CheckedIndex = 3
            dialog.Cancel_Button.PerformClick()
        End Using
        Assert.Equal("DLIR", Registry.GetValue(Layout, "FixEntryLayout", ""))
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheAssemblyInfoAndTheStyleLogo()
        ' A per-test style folder holds a 7 by 5 logo. The image size check shows that AboutBox
        ' loaded it through the Style registry values. That key lies outside the tree the
        ' constructor clears, so the test deletes it itself.
        Dim style As String = Path.Combine(Path.GetTempPath(), "FixEntryStyle-" & Guid.NewGuid().ToString())
        Directory.CreateDirectory(Path.Combine(style, "Blue"))
        Using logo As New Bitmap(7, 5)
            logo.Save(Path.Combine(style, "Blue", "Logo.png"))
        End Using
        Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\Style", "StylePath", style)
        Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\Style", "Style", "Blue")
        Using about As New AboutBox
            about.Show()
            Assert.Equal("About Failed Deposit Manager", about.Text)
            Assert.Equal("Failed Deposit Manager", about.LabelProductName.Text)
            Assert.Equal("Version 2.0.0.0", about.LabelVersion.Text)
            Assert.Equal("All content © Example Software Co 1989-2021. All rights reserved.", about.LabelCopyright.Text)
            Assert.Equal("Example Software Co", about.LabelCompanyName.Text)
            Assert.StartsWith("Lists, filters, exports and deletes", about.TextBoxDescription.Text)
            Assert.Equal(New Size(7, 5), CType(about.Controls("picLogo"), PictureBox).Image.Size)
        End Using
        Registry.CurrentUser.DeleteSubKeyTree("Software\ElviRa\Style", False)
    End Sub

    <Fact>
    Public Sub FieldDataRowsSurviveAnXmlRoundTrip()
        Dim data As New FieldData
        ' AddFieldRow takes name, value and type in that order. The XML round trip keeps both
        ' rows, in the order they were added.
        data.Field.AddFieldRow("Account", "4711", "String")
        data.Field.AddFieldRow("Date", "2026-12-02", "Date")
        Dim xml As New StringWriter
        data.WriteXml(xml)
        Dim back As New FieldData
        back.ReadXml(New StringReader(xml.ToString()))
        Assert.Equal(2, back.Field.Count)
        Assert.Equal({"Date", "2026-12-02", "Date"}, {back.Field(1).Name, back.Field(1).Value, back.Field(1).Type})
    End Sub
End Class
