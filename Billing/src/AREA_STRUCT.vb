' Key structure for AREANAME, mapping its single field to the AreaName column.
Imports Microsoft.VisualBasic
Imports DevExpress.Xpo
Public Structure AREA_STRUCT
    <Persistent("AreaName")> Public AreaName As String
End Structure
