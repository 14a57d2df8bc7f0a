' Two service kinds, Water = 1 and Electricity = 2; a default 0 names neither.
Imports Microsoft.VisualBasic
Public Enum ServicesTypes
    Water = 1

    Electricity = 2
End Enum
