Imports System.Configuration
Imports System.Resources

Namespace Global.ZALBEREN.Globalization

    ''' <summary>
    ''' Reads the program's English string table (Strings.resx).
    ''' </summary>
    Public Class MessageFactory
        Friend Shared ReadOnly Table As New ResourceManager("DbAFixEntry.Strings", GetType(MessageFactory).Assembly)

        ''' <summary>
        ''' The text of the key; Nothing when the table has no such key.
        ''' </summary>
        Public Shared Function GetString(ByVal key As String) As String
            Return Table.GetString(key)
        End Function
    End Class

    ''' <summary>
    ''' Keeps the program's forms and puts the string table's "Form.Control.Caption" texts on them.
    ''' </summary>
    Public Class UIFactory
        Private Shared ReadOnly _instance As New UIFactory
        Private ReadOnly _forms As New List(Of Form)

        Public Shared ReadOnly Property Instance() As UIFactory
            Get
                Return _instance
            End Get
        End Property

        Public Shared Function GetString(ByVal key As String) As String
            Return MessageFactory.GetString(key)
        End Function

        Public Sub AddForm(ByVal form As Form)
            If Not _forms.Contains(form) Then _forms.Add(form)
            ApplyCaptions(form.Name, form.Controls)
        End Sub

        Private Sub ApplyCaptions(ByVal formName As String, ByVal controls As Control.ControlCollection)
            For Each c As Control In controls
                Dim caption As String = GetString(formName & "." & c.Name & ".Caption")
                If caption IsNot Nothing Then c.Text = caption
                ApplyCaptions(formName, c.Controls)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Shows a topic of the help file that App.config names (HelpFile).
    ''' </summary>
    Public Class HelpFile
        Public Shared Sub GetHelp(ByVal form As Form, ByVal contextId As String, ByVal keyword As String, ByVal tag As String)
            Dim file As String = ConfigurationManager.AppSettings("HelpFile")
            If keyword <> "" Then
                Help.ShowHelp(form, file, HelpNavigator.KeywordIndex, keyword)
            Else
                Help.ShowHelp(form, file, HelpNavigator.TopicId, contextId)
            End If
        End Sub
    End Class

End Namespace
