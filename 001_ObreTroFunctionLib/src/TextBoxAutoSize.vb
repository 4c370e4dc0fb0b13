' Re-exposes TextBox's AutoSize in the designer and property grid with a default of True; the
' getter and setter pass straight through to the base.
Imports System.Windows.Forms

Public Class TextBoxAutoSize
	Inherits TextBox
	<System.ComponentModel.DefaultValue(True)> _
   <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
   <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
   <System.ComponentModel.BrowsableAttribute(True)> _
   Public Overrides Property AutoSize() As Boolean
		Get
			Return MyBase.AutoSize
		End Get
		Set(ByVal value As Boolean)
			MyBase.AutoSize() = value
		End Set
	End Property

End Class
