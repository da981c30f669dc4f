' Stand-in for the Windows Script Host shell object (ProgId "WScript.Shell"), which is not
' available here: CreateObject("WScript.Shell") finds this class by its ProgId.
Namespace WScript

    <System.Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class Shell
        ''' <summary>Sends keys to the window that has the focus; Wait waits until they are processed.</summary>
        Public Sub SendKeys(ByVal Keys As String, Optional ByVal Wait As Boolean = False)
            If Wait Then
                System.Windows.Forms.SendKeys.SendWait(Keys)
            Else
                System.Windows.Forms.SendKeys.Send(Keys)
            End If
        End Sub
    End Class

End Namespace
