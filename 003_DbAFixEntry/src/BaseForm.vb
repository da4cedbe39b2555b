' Derived forms get a shared icon and two overridable hooks, empty here: LoadFormState runs after
' base load handling, and SaveFormState runs before base closing handling.
Imports System.Windows.Forms


''' <summary>
''' Base class for all forms
''' </summary>
Public Class BaseForm

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		' If the icon fails to load, the error is ignored so the form is still constructed.
		Try
			Me.Icon = My.Resources.V1_Document_Archiving_Icon()
		Catch a As Exception

		End Try
	End Sub

	Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
		MyBase.OnLoad(e)
		
		LoadFormState()
	End Sub
	
	Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
		SaveFormState()

		MyBase.OnFormClosing(e)
	End Sub
	
	Protected Overridable Sub SaveFormState()
	End Sub
	
	Protected Overridable Sub LoadFormState()
	End Sub
End Class
