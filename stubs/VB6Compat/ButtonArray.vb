' Stand-in for ButtonArray of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which can't be had on this platform: only the members Form1.Designer.vb calls. It keeps the buttons
' of a VB6 control array by their index.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

	Public Class ButtonArray
		Inherits Component
		Implements ISupportInitialize

		Private ReadOnly items As New Dictionary(Of Short, Button)

		Public Sub New(ByVal Container As IContainer)
			MyBase.New()
			Container.Add(Me)
		End Sub

		Public Sub SetIndex(ByVal o As Button, ByVal Index As Short)
			items(Index) = o
		End Sub

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

	End Class

End Namespace
