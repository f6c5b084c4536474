' Stand-in for the Windows component WScript.Shell, which Form1 makes with CreateObject("wscript.shell").
' Only ExpandEnvironmentStrings, the one member the program calls.
<ProgId("WScript.Shell")>
Public Class WScriptShell

    ' Replaces each %NAME% by that environment variable, the name matched regardless of case;
    ' a name that is not set stays as written.
    Public Function ExpandEnvironmentStrings(ByVal Src As String) As String
        Dim Variables = Environment.GetEnvironmentVariables()
        Return Text.RegularExpressions.Regex.Replace(Src, "%([^%]+)%",
            Function(m)
                For Each Name As String In Variables.Keys
                    If String.Equals(Name, m.Groups(1).Value, StringComparison.OrdinalIgnoreCase) Then Return CStr(Variables(Name))
                Next
                Return m.Value
            End Function)
    End Function

End Class
