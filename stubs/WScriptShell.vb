' Stand-in for Windows' scripting host object "WScript.Shell", which Sub Main makes with CreateObject.
' Only ExpandEnvironmentStrings is called: each %NAME% takes its value from the environment,
' and a name that is not set stays as it stands.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function ExpandEnvironmentStrings(text As String) As String
        Return Environment.ExpandEnvironmentVariables(text)
    End Function
End Class
