Namespace cntFKey
    ''' <summary>Function-key codes (same values as Keys).</summary>
    Public Enum Key As Integer
        F1 = Keys.F1
    End Enum
End Namespace
