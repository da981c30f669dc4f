' Stand-in for SeleniumExtras.WaitHelpers (DotNetSeleniumExtras), which no registry here serves:
' a small working replacement of the one condition the program calls.
Imports OpenQA.Selenium

Namespace SeleniumExtras.WaitHelpers

    Public NotInheritable Class ExpectedConditions
        Private Sub New()
        End Sub

        ''' <summary>A condition that gives the open alert, or Nothing when none is open.</summary>
        Public Shared Function AlertIsPresent() As Func(Of IWebDriver, IAlert)
            Return Function(driver As IWebDriver)
                       Try
                           Return driver.SwitchTo().Alert()
                       Catch ex As NoAlertPresentException
                           Return Nothing
                       End Try
                   End Function
        End Function
    End Class

End Namespace
