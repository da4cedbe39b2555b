Imports System.IO
Imports Microsoft.Win32
Imports System.Reflection
Imports ZALBEREN.Globalization
Imports System.Configuration
Partial Public Class AboutBox
    Inherits BaseForm

#Region "Private Method"

    ''' <summary>
    ''' Event fired when the form is loaded
    ''' </summary>
    ''' <param name="sender">object: form that requests the event</param>
    ''' <param name="e">System.EventArgs: parameters of the event requested</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Title As String
        ' Initialize the title
        If My.Application.Info.Title <> "" Then
            Title = My.Application.Info.Title
        Else
            ' An empty or missing Title falls back to the assembly name without extension.
            Title = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Set the form caption
        Me.Text = String.Format(MessageFactory.GetString("MessageAbout"), Title)
        ' Set the Labels with specific information
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format(MessageFactory.GetString("MessageVersion"), Application.ProductVersion)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    ''' <summary>
    ''' Event Fired when click the Ok button
    ''' </summary>
    ''' <param name="sender">object: button that requests the event</param>
    ''' <param name="e">System.EventArgs: parameters of the event requested</param>
    ''' <remarks>Closes the form.</remarks>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
#End Region

#Region "Public Method"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Any failure in this block, such as a missing setting, registry value or logo file, is
        ' swallowed, leaving the logo blank and skipping AddForm.
        Try
            Dim RegKey As RegistryKey
            Dim ImagePath, ImageFileName As String
            Dim picLogo As Bitmap
            ' Add any initialization after the InitializeComponent() call.
            RegKey = Registry.CurrentUser.CreateSubKey(System.Configuration.ConfigurationManager.AppSettings("StyleRegistryPath"))
            ' Appending String.Empty turns a missing registry value into "" instead of Nothing.
            ImagePath = CStr(RegKey.GetValue("StylePath") & String.Empty)
            Dim StyleFolderName As String = CStr(RegKey.GetValue("Style") & String.Empty)
            RegKey.Close()
            ' For example "Styles" and "Blue" give "Styles\Blue"; an empty part leaves the other
            ' unchanged.
            ImagePath = Path.Combine(ImagePath, StyleFolderName)

            ImageFileName = ConfigurationManager.AppSettings("BranchLogo")
            picLogo = New Bitmap(Path.Combine(ImagePath, ImageFileName))

            ' Me is required here because the local picLogo hides the field of the same name.
            Me.picLogo.Image = picLogo
            ' update UI
            UIFactory.Instance.AddForm(Me)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
