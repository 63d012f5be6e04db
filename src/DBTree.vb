''' <summary>
''' Holds two program-wide Boolean flags, both starting False, that any code can set.
''' </summary>
Public Module DBTree

Public regrfrm As Boolean = False
Public Surv As Boolean = False


End Module
