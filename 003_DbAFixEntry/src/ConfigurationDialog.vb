' Edits the program's per-user settings, stored in the registry. On load, the dialog fills the
' layout option set and checkboxes from stored values. On OK, it writes each checkbox back as a
' TRUE/FALSE string and pushes the condense choice straight to FixEntryListForm.condenseRows. It
' stores the chosen layout code only when it differs from the stored one. Cancel closes without
' saving, and F1/F2 open help.
Imports ZALBEREN.Globalization

Public Class ConfigurationDialog

    ''' <summary>
    ''' User clicked on "OK" button.  Save settings.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Get configuration options
        If Me.CondenseFERowsCheckBox.Checked = True Then
            ' Booleans are stored as the exact strings TRUE or FALSE, because the Load handler
            ' compares against "TRUE" literally.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "CondenseFERows", "TRUE")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "CondenseFERows", "FALSE")
        End If

        If Me.AutoFillUserNameCheckBox.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "AutoFillUserName", "TRUE")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "AutoFillUserName", "FALSE")
        End If

        If Me.LockArchUserCheckBox.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "LockArchUser", "TRUE")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "LockArchUser", "FALSE")
        End If

        ' The condense choice is persisted and also applied at once through the shared
        ' FixEntryListForm field.
        FixEntryListForm.condenseRows = Me.CondenseFERowsCheckBox.Checked

        Dim editLayout As String
        ' Indices map to layout codes 0→DLIR, 1→DTIB, 2→ILDR, and any other index (such as 3) to
        ' ITDB. The Load handler applies the inverse mapping, so the two must change together.
        If Me.OptionSet.CheckedIndex = 0 Then
            editLayout = "DLIR"
        ElseIf Me.OptionSet.CheckedIndex = 2 Then
            editLayout = "ILDR"
        ElseIf Me.OptionSet.CheckedIndex = 1 Then
            editLayout = "DTIB"
        Else
            editLayout = "ITDB"
        End If

        If Me.UseInternalNamesCheckbox.Checked Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "UseInternalNames", "TRUE")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "UseInternalNames", "FALSE")
        End If

        ' A missing stored layout counts as DLIR. Only a real change rewrites the layout and
        ' resets both split positions to 0. For example, switching from DLIR to ILDR clears the
        ' saved splitter positions, while re-saving DLIR keeps them.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout", "FixEntryLayout", "DLIR") <> editLayout Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout", "FixEntryLayout", editLayout)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout", "FixEntryFormSplitPos", "0")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout", "FixEntryDataSplitPos", "0")
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' No registry value or condenseRows is touched here, so changes made in the dialog are
    ''' discarded.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ConfigurationDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        UIFactory.Instance.AddForm(Me)

        Dim editLayout As String

        ' A missing layout value yields an empty string, which falls through to index 0 like any
        ' unrecognised code.
        editLayout = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Layout", "FixEntryLayout", String.Empty)

        If editLayout = "ILDR" Then
            OptionSet.CheckedIndex = 2
        ElseIf editLayout = "DTIB" Then
            OptionSet.CheckedIndex = 1
        ElseIf editLayout = "ITDB" Then
            OptionSet.CheckedIndex = 3
        Else
            ' default to data left, image right
            OptionSet.CheckedIndex = 0
        End If

        ' Condense defaults to TRUE when unset, whereas the other settings default to FALSE. Any
        ' stored value other than exactly TRUE leaves a box unchecked.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "CondenseFERows", "TRUE") = "TRUE" Then
            Me.CondenseFERowsCheckBox.Checked = True
        Else
            Me.CondenseFERowsCheckBox.Checked = False
        End If

        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", "AutoFillUserName", "FALSE") = "TRUE" Then
            Me.AutoFillUserNameCheckBox.Checked = True
        Else
            Me.AutoFillUserNameCheckBox.Checked = False
        End If

        Me.UseInternalNamesCheckbox.Checked = My.Computer.Registry.GetValue( _
                    "HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", _
                    "UseInternalNames", "FALSE") = "TRUE"

        Me.LockArchUserCheckBox.Checked = My.Computer.Registry.GetValue( _
                    "HKEY_CURRENT_USER\Software\ElviRa\DbFixEntry\Settings", _
                    "LockArchUser", "FALSE") = "TRUE"

    End Sub

    Private Sub ConfigurationDialog_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Both keys open help topic 11 and pass the key name ("F1" or "F2") as the tag. Marking
        ' the event handled stops further processing of the key.
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F2 Then
            Dim tagStr As String = e.KeyCode.ToString
            HelpFile.GetHelp(Me, "11", "", tagStr)
            e.Handled = True
        End If
    End Sub

End Class
