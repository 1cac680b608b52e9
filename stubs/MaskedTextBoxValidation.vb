' Stand-in, compiled off Windows only, for the type validation of the framework's MaskedTextBox,
' which Mono never runs: it never raises TypeValidationCompleted, and ValidateText throws. When
' maskedTextBox1 validates (focus leaves it), this parses its text with the ValidatingType's Shared
' Parse and hands the result to the form's handler, as .NET does.
Imports System.Reflection

Partial Class frmMain
    Private Sub maskedTextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles maskedTextBox1.Validating
        Dim Parse As MethodInfo = maskedTextBox1.ValidatingType.GetMethod("Parse", New Type() {GetType(String)})
        Dim Result As TypeValidationEventArgs
        Try
            Result = New TypeValidationEventArgs(maskedTextBox1.ValidatingType, True, Parse.Invoke(Nothing, New Object() {maskedTextBox1.Text}), "")
        Catch ex As TargetInvocationException
            Result = New TypeValidationEventArgs(maskedTextBox1.ValidatingType, False, Nothing, ex.InnerException.Message)
        End Try
        maskedTextBox1_TypeValidationCompleted(maskedTextBox1, Result)
    End Sub
End Class
