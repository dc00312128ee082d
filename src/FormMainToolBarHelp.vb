' Opens help when the help split button itself is clicked: a local shortcut file in debug or when
' IsExt is set, otherwise the how-to page in the configured external browser.
Option Explicit On
Option Strict On

Partial Public Class FormMain

    Private Sub TsSplitButtonHelp_ButtonClick(sender As Object, e As EventArgs) Handles TsSplitButtonHelp.ButtonClick
        If MyCom.IsDbg OrElse IsExt Then
            LaunchApplication_by_File(MyCom.AppPath & "\履歴.TXT.LNK", "", True, ProcessWindowStyle.Normal, False)
        Else
            Browser_OpenByExternal(OptBrowser, "https://www.orderapp.example/Page_0_HowTo.htm")
        End If
    End Sub

End Class
