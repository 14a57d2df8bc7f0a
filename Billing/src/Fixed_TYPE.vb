' Three item kinds numbered 1 to 3; a default 0 names none of them.
Imports Microsoft.VisualBasic
Public Enum Fixed_TYPE
    بند_فاتورة = 1
    ثابت_فاتورة = 2
    خدمة_دورية = 3
End Enum
