' Lets the user pick a screen point: Picture1 follows the pointer with two guide lines and a
' coordinate label, and a click stores the screen position and button in MyX, MyY and
' MouseLRButton, then shows Form2 and closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Public Class MouseCoord
	Inherits System.Windows.Forms.Form

    Private Sub MouseCoord_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Covering the whole form makes every mouse move and click reach Picture1's handlers.
        Me.Picture1.Left = 0
        Me.Picture1.Top = 0
        Me.Picture1.Width = Me.Width
        Me.Picture1.Height = Me.Height
    End Sub

    Private Sub Picture1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseMove
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y

        On Error Resume Next
        Me.Line1.X1 = X
        Me.Line1.X2 = X - 3
        Me.Line1.Y1 = 0
        Me.Line1.Y2 = Y - 3
        Me.Line2.X1 = 0
        Me.Line2.X2 = X - 3
        Me.Line2.Y1 = Y
        Me.Line2.Y2 = Y - 3

        Me.Label1.Left = X + 2
        Me.Label1.Top = Y - 2
        Dim p As POINT_TYPE
        ' Screen coordinates, unlike eventArgs.X and Y, which are relative to Picture1.
        GetCursorPos(p)

        Label1.Text = p.x & "," & p.y

    End Sub
    Private Sub Picture1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseUp
        ' Integer division turns Left (&H100000) into 1 and Right (&H200000) into 2; Middle gives
        ' 4 and is recorded as L.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim p As POINT_TYPE
        On Error GoTo L0
        GetCursorPos(p)
        MyX = p.x
        MyY = p.y

        If Button = 2 Then
            MouseLRButton = "R"
        Else
            MouseLRButton = "L"
        End If
        Form2.Visible = True
        Form2.Show()
        Me.Close()
        Exit Sub
' If any step fails, the form still closes and Form2 is made visible again.
L0:
        Me.Close()
        Form2.Visible = True
    End Sub
    Private Sub MouseCoord_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Picture1_Paint(sender As Object, e As PaintEventArgs) Handles Picture1.Paint

    End Sub
End Class
