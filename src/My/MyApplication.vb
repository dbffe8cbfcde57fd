' Catches any exception left unhandled, shows its message with the throwing method's name and
' source line, then ends the application.
Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim st As StackTrace = New StackTrace(e.Exception, True)

            Dim sMsg As String = st.GetFrame(0).GetMethod.Name
            ' GetFileLineNumber yields 0 when no debug symbol file is present.
            sMsg += " @ Line: " & st.GetFrame(0).GetFileLineNumber.ToString
            MsgBox(e.Exception.Message + vbNewLine + sMsg, MsgBoxStyle.Question, "Ooops!")
            e.ExitApplication = True
        End Sub
    End Class
End Namespace
