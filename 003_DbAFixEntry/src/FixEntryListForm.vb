Imports System.Configuration
Imports DbArchive

''' <summary>
''' The main form: connects to the archive, fetches the failed-entry messages into the client and
''' opens the other screens from its menu.
''' </summary>
Public Class FixEntryListForm
    Inherits BaseForm

    ''' <summary>
    ''' The archive server as "server:port", from App.config.
    ''' </summary>
    Public Shared connection As String = ConfigurationManager.AppSettings("ArchiveServer") & ":" & ConfigurationManager.AppSettings("ArchivePort")
    ''' <summary>
    ''' Only show the first error for a reference; set by ConfigurationDialog.
    ''' </summary>
    Public Shared condenseRows As Boolean = True

    Public Sub New()
        MyBase.New()
        Dim menu As New MenuStrip
        Dim file As New ToolStripMenuItem("&File")
        file.DropDownItems.Add("&Failed Entry Messages", Nothing, Sub() FEMessageForm.Show(Me))
        file.DropDownItems.Add("&Configuration...", Nothing, Sub() ConfigurationDialog.ShowDialog(Me))
        file.DropDownItems.Add("&About...", Nothing, Sub() AboutBox.ShowDialog(Me))
        file.DropDownItems.Add("E&xit", Nothing, Sub() Me.Close())
        menu.Items.Add(file)
        Me.MainMenuStrip = menu
        Me.Controls.Add(menu)
        Me.Name = "FixEntryListForm"
        Me.Text = "Failed Deposit Manager"
        Me.Size = New Size(640, 480)
    End Sub

    Private Sub FixEntryListForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim errstr As String = GetFailedEntryMessages(connection, 65535)
        If errstr <> "OK" Then MsgBox(errstr)
    End Sub

    ''' <summary>
    ''' Mono closes owned forms without their FormClosing: close them first, so they save their state.
    ''' </summary>
    Private Sub FixEntryListForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        For Each owned As Form In OwnedForms
            owned.Close()
        Next
    End Sub

End Class
