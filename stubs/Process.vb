' Stand-in for the desktop shell behind System.Diagnostics.Process.Start(fileName): under Mono that
' call cannot open a document that exists ("Access denied"), nor here a link. The page or link is
' handed to the desktop's opener, xdg-open (Debian's xdg-utils), through the framework's own Process.
' Only the member that the forms call is here; the compiler prefers this type of the project's own
' over the framework's, so the forms' code stays as it is.
Namespace Global.System.Diagnostics
    Public Class Process
        Public Shared Function Start(ByVal fileName As String) As Object
            Dim opener As New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
            Return Type.GetType("System.Diagnostics.Process, System").GetMethod("Start", New Type() {GetType(ProcessStartInfo)}).Invoke(Nothing, New Object() {opener})
        End Function
    End Class
End Namespace
