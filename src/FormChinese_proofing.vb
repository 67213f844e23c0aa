''' <summary>
''' Source of the program's hidden strings (MeDeBug). They are not decoded: each call returns the
''' text it is given.
''' </summary>
Public Class FormChinese_proofing
    Public Shared Function XKIVSCfKTBTQN4Xg79(ByVal s As String) As String
        Return s
    End Function
End Class
