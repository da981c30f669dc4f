' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is
' not available here: a small working replacement written from the program's calls.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Groups radio buttons by index and raises one CheckedChanged for all of them.</summary>
    Public Class RadioButtonArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly Buttons As New Dictionary(Of RadioButton, Short)

        Public Event CheckedChanged As EventHandler

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetIndex(button As RadioButton, index As Short)
            If Not Buttons.ContainsKey(button) Then AddHandler button.CheckedChanged, AddressOf ButtonCheckedChanged
            Buttons(button) = index
        End Sub

        Public Function GetIndex(button As RadioButton) As Short
            Return Buttons(button)
        End Function

        Private Sub ButtonCheckedChanged(sender As Object, e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
