Partial Class ConfigurationDialog
    Inherits DbAFixEntry.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.OK_Button = New Infragistics.Win.Misc.UltraButton
        Me.Cancel_Button = New Infragistics.Win.Misc.UltraButton
        Me.gbFailedEntry = New Infragistics.Win.Misc.UltraGroupBox
        Me.CondenseFERowsCheckBox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.gbFixEntry = New Infragistics.Win.Misc.UltraGroupBox
        Me.OptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UseInternalNamesCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.gbFixEntryForm = New Infragistics.Win.Misc.UltraGroupBox
        Me.LockArchUserCheckBox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.AutoFillUserNameCheckBox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.gbFailedEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFailedEntry.SuspendLayout()
        CType(Me.gbFixEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFixEntry.SuspendLayout()
        CType(Me.OptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbFixEntryForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFixEntryForm.SuspendLayout()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(280, 206)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(353, 206)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        '
        'gbFailedEntry
        '
        Me.gbFailedEntry.Controls.Add(Me.CondenseFERowsCheckBox)
        Me.gbFailedEntry.Location = New System.Drawing.Point(12, 6)
        Me.gbFailedEntry.Name = "gbFailedEntry"
        Me.gbFailedEntry.Size = New System.Drawing.Size(411, 45)
        Me.gbFailedEntry.TabIndex = 3
        Me.gbFailedEntry.Text = "Failed Entry Form Options"
        '
        'CondenseFERowsCheckBox
        '
        Me.CondenseFERowsCheckBox.Checked = True
        Me.CondenseFERowsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CondenseFERowsCheckBox.Location = New System.Drawing.Point(9, 19)
        Me.CondenseFERowsCheckBox.Name = "CondenseFERowsCheckBox"
        Me.CondenseFERowsCheckBox.Size = New System.Drawing.Size(396, 17)
        Me.CondenseFERowsCheckBox.TabIndex = 0
        Me.CondenseFERowsCheckBox.Text = "Only show first error for a reference"
        '
        'gbFixEntry
        '
        Me.gbFixEntry.Controls.Add(Me.OptionSet)
        Me.gbFixEntry.Controls.Add(Me.UseInternalNamesCheckbox)
        Me.gbFixEntry.Location = New System.Drawing.Point(12, 57)
        Me.gbFixEntry.Name = "gbFixEntry"
        Me.gbFixEntry.Size = New System.Drawing.Size(411, 80)
        Me.gbFixEntry.TabIndex = 4
        Me.gbFixEntry.Text = "Fix Entry Form Layout"
        '
        'OptionSet
        '
        Me.OptionSet.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ValueListItem1.DataValue = "0"
        ValueListItem1.DisplayText = "Data on left, image on right"
        ValueListItem2.DataValue = "1"
        ValueListItem2.DisplayText = "Data on top, image on bottom"
        ValueListItem3.DataValue = "2"
        ValueListItem3.DisplayText = "Image on left, data on right"
        ValueListItem4.DataValue = "3"
        ValueListItem4.DisplayText = "Image on top, data on bottom"
        Me.OptionSet.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.OptionSet.ItemSpacingVertical = 5
        Me.OptionSet.Location = New System.Drawing.Point(9, 17)
        Me.OptionSet.Name = "OptionSet"
        Me.OptionSet.Size = New System.Drawing.Size(396, 43)
        Me.OptionSet.TabIndex = 0
        '
        'UseInternalNamesCheckbox
        '
        Me.UseInternalNamesCheckbox.Location = New System.Drawing.Point(9, 58)
        Me.UseInternalNamesCheckbox.Name = "UseInternalNamesCheckbox"
        Me.UseInternalNamesCheckbox.Size = New System.Drawing.Size(396, 17)
        Me.UseInternalNamesCheckbox.TabIndex = 4
        Me.UseInternalNamesCheckbox.Text = "Use internal names"
        '
        'gbFixEntryForm
        '
        Me.gbFixEntryForm.Controls.Add(Me.LockArchUserCheckBox)
        Me.gbFixEntryForm.Controls.Add(Me.AutoFillUserNameCheckBox)
        Me.gbFixEntryForm.Location = New System.Drawing.Point(12, 143)
        Me.gbFixEntryForm.Name = "gbFixEntryForm"
        Me.gbFixEntryForm.Size = New System.Drawing.Size(411, 45)
        Me.gbFixEntryForm.TabIndex = 5
        Me.gbFixEntryForm.Text = "Fix Entry Form Options"
        '
        'LockArchUserCheckBox
        '
        Me.LockArchUserCheckBox.Location = New System.Drawing.Point(184, 19)
        Me.LockArchUserCheckBox.Name = "LockArchUserCheckBox"
        Me.LockArchUserCheckBox.Size = New System.Drawing.Size(224, 17)
        Me.LockArchUserCheckBox.TabIndex = 1
        Me.LockArchUserCheckBox.Text = "Lock Deposited by field"
        '
        'AutoFillUserNameCheckBox
        '
        Me.AutoFillUserNameCheckBox.Location = New System.Drawing.Point(9, 19)
        Me.AutoFillUserNameCheckBox.Name = "AutoFillUserNameCheckBox"
        Me.AutoFillUserNameCheckBox.Size = New System.Drawing.Size(169, 17)
        Me.AutoFillUserNameCheckBox.TabIndex = 0
        Me.AutoFillUserNameCheckBox.Text = "Auto fill user name"
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'ConfigurationDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(431, 237)
        Me.Controls.Add(Me.gbFixEntryForm)
        Me.Controls.Add(Me.gbFixEntry)
        Me.Controls.Add(Me.gbFailedEntry)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigurationDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        CType(Me.gbFailedEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFailedEntry.ResumeLayout(False)
        CType(Me.gbFixEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFixEntry.ResumeLayout(False)
        CType(Me.OptionSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbFixEntryForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFixEntryForm.ResumeLayout(False)
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Cancel_Button As Infragistics.Win.Misc.UltraButton
    Friend WithEvents gbFailedEntry As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents CondenseFERowsCheckBox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents gbFixEntry As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UseInternalNamesCheckbox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents OptionSet As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents gbFixEntryForm As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents LockArchUserCheckBox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents AutoFillUserNameCheckBox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents errorProvider As System.Windows.Forms.ErrorProvider
End Class
