''' <summary>
''' Wraps the user32 SetWindowPos call to move a window into or out of the topmost z-order band.
''' SetWindowOnTop works from a Form's handle and current bounds, while SetTopMostWindow takes a
''' handle and sets NOMOVE and NOSIZE so the zero coordinates are ignored.
''' </summary>
Module PutWinTop
Public Const HWND_TOPMOST As Short = -1
Public Const HWND_NOTOPMOST As Short = -2
Public Const SWP_SHOWWINDOW As Int32 = &H40
Public Const SWP_NOACTIVATE As Int32 = &H10
Public Const SWP_NOSIZE As Int32 = &H1
Public Const SWP_NOMOVE As Int32 = &H2
Public Const SW_SHOWNORMAL As Short = 1
Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
Public Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
''' <summary>
''' Position and size are passed back as they are, so only the z-order changes. NOACTIVATE keeps
''' focus where it was.
''' </summary>
Public Sub SetWindowOnTop(ByRef f As System.Windows.Forms.Form, ByRef bAlwaysOnTop As Boolean)
        Dim NewTopMostSetting As Integer
        ' Get the new value for topmost
        NewTopMostSetting = IIf(bAlwaysOnTop, HWND_TOPMOST, HWND_NOTOPMOST)
        SetWindowPos(f.Handle.ToInt32, NewTopMostSetting, f.Left, f.Top, f.Width, f.Height, SWP_NOACTIVATE Or SWP_SHOWWINDOW)
End Sub

Public Function SetTopMostWindow(ByRef hWnd As String, ByRef Topmost As Boolean) As Integer
		Dim wFlags As Integer = SWP_NOMOVE Or SWP_NOSIZE

		If Topmost Then
			SetTopMostWindow = SetWindowPos(hWnd, HWND_TOPMOST, 0, 0, 0, 0, wFlags)
		Else
			SetTopMostWindow = SetWindowPos(hWnd, HWND_NOTOPMOST, 0, 0, 0, 0, wFlags)

			' The not-topmost path returns 0 whatever SetWindowPos gave; only the topmost path
			' returns the call's result.
			SetTopMostWindow = 0
		End If

End Function


End Module
