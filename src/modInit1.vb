Module modInit1
    'The colour value that the probes store as a rating of none (as tmpcolr = 0 does).
    Public Const vbBlack As Integer = 0
End Module
