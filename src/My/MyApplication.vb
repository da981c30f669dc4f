' Shows the user the message of any exception the application leaves unhandled, then ends the
' process.
Namespace My
Partial Friend Class MyApplication
    Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' The modal dialog blocks, so the End statement after it runs only after the user closes
        ' the box.
        MsgBox("We are Sorry, HTML Data Loader has encountered an error. Please contact support for help." & ControlChars.NewLine & e.Exception.Message &
        ControlChars.NewLine & ControlChars.NewLine & "Application will now terminate")
        End

    End Sub
End Class

End Namespace
