<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.OKButton = New Infragistics.Win.Misc.UltraButton()
        Me.LabelProductName = New Infragistics.Win.Misc.UltraLabel()
        Me.LabelVersion = New Infragistics.Win.Misc.UltraLabel()
        Me.LabelCopyright = New Infragistics.Win.Misc.UltraLabel()
        Me.LabelCompanyName = New Infragistics.Win.Misc.UltraLabel()
        Me.picLogo = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.TextBoxDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        CType(Me.TextBoxDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(383, 426)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&OK"
        '
        'LabelProductName
        '
        Me.LabelProductName.Location = New System.Drawing.Point(12, 232)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(442, 17)
        Me.LabelProductName.TabIndex = 3
        Me.LabelProductName.Text = "Failed Deposit Manager"
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(12, 257)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(442, 17)
        Me.LabelVersion.TabIndex = 4
        Me.LabelVersion.Text = "Version 2.0.0.0"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Location = New System.Drawing.Point(12, 282)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(442, 17)
        Me.LabelCopyright.TabIndex = 5
        Me.LabelCopyright.Text = "All content © Example Software Co 1989-2021. All rights reserved."
        '
        'LabelCompanyName
        '
        Me.LabelCompanyName.Location = New System.Drawing.Point(12, 307)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(442, 17)
        Me.LabelCompanyName.TabIndex = 5
        Me.LabelCompanyName.Text = "Example Software Co"
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BorderShadowColor = System.Drawing.Color.Empty
        Me.picLogo.Location = New System.Drawing.Point(8, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(450, 205)
        Me.picLogo.TabIndex = 9
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.AlwaysInEditMode = True
        Me.TextBoxDescription.Location = New System.Drawing.Point(12, 330)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(442, 90)
        Me.TextBoxDescription.TabIndex = 11
        Me.TextBoxDescription.Text = "Description :"
        '
        'AboutBox
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(466, 453)
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.LabelCompanyName)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelProductName)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Failed Deposit Manager"
        CType(Me.TextBoxDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LabelProductName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LabelVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LabelCopyright As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LabelCompanyName As Infragistics.Win.Misc.UltraLabel
    Private WithEvents picLogo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents TextBoxDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor

End Class
