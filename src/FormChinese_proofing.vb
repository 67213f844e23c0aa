''' <summary>
''' Source of the program's hidden strings (MeDeBug). They are not decoded: each call returns the
''' text it is given, its braces doubled so that, where MeDeBug uses it as a format, the text is
''' written as given instead of failing.
''' </summary>
Public Class FormChinese_proofing
    Public Shared Function XKIVSCfKTBTQN4Xg79(ByVal s As String) As String
        Return s.Replace("{", "{{").Replace("}", "}}")
    End Function
End Class
