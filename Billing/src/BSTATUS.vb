''' <summary>
''' Three status values numbered 1 to 3; a default 0 matches no member.
''' </summary>
Public Enum BSTATUS
    غير_مرحلة = 1
    مرحلة = 2
    ملغاة = 3
End Enum
