' Two side values numbered 1 and 2; a default 0 names neither.
Imports Microsoft.VisualBasic
Public Enum STR_SIDE
    يمين = 1
    يسار = 2
End Enum
