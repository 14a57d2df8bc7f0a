' Persistent XPO record for one batch of meter readings, built for a service type and cycle and
' scoped to all areas, one area, or one consumption type. Choosing a service type in OnChanged
' narrows the consumption-type picker, picks an open cycle for that service and numbers the batch
' one past the highest number already used for that service and cycle. TEST_VAL, set when the area
' or consumption type changes, together with ALL_AREAS drives the Appearance rules that disable
' the competing scope fields. OnSaving stamps the audit fields, sets PSTATUS to 'n' and records
' which scope the batch was built on, while the readings themselves hang off BIS_READINGSS.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.ConditionalAppearance
''' <summary>
''' Once SAVE_VAL is True, which OnSaving sets, the scope fields are disabled; when PSTATUS is 'c',
''' every item is disabled and list rows are shaded.
''' </summary>
<DefaultClassOptions() _
 , AppearanceAttribute("DisableCreateReadingsViewWhenSavingDone", AppearanceItemType:="ViewItem", TargetItems:="ALL_AREAS , AREAS , SERVICE_TYPE , CONSUMPTION_TYPE", Criteria:="SAVE_VAL = 1", Context:="Any", Enabled:=False), _
 AppearanceAttribute("DisableReadings", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="PSTATUS = 'c'", Context:="Any", Enabled:=False), _
 Appearance("ParticipationColorApperance", Criteria:="PSTATUS = 'c'", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="ListView", BackColor:="DarkSeaGreen")> _
Public Class BIS_CREATE_READINGS
  Inherits BaseObject
  Public Sub New(ByVal session As Session)
    MyBase.New(session)

  End Sub
  ''' <summary>
  ''' Runs on every save: creator fields are filled only for a new object, while the last-update
  ''' fields, PSTATUS 'n', today's date, the status text and SAVE_VAL are written each time.
  ''' </summary>
  Protected Overrides Sub OnSaving()
    MyBase.OnSaving()
    If Session.IsNewObject(Me) Then
      Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
      Me.CRDate = Date.Now
    End If
    Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
    Me.LUDate = Date.Now
    Me.PSTATUS = "n"c
    Me.PARTICIPATION_DATE = Today.Date
    Me.PARTICIPATION_STATUS = "غير معتمد"
    Me.SAVE_VAL = True
    ' The scope text takes the first case that applies: all areas, then a chosen area, then a
    ' consumption type; if none applies, PARTICIPATION_DEPENDS_ON keeps its previous value.
    If Me.ALL_AREAS = True Then
      Me.PARTICIPATION_DEPENDS_ON = "تم بناء الكشف بناء على جميع المناطق"
    Else
      If Not IsNothing(Me.AREAS) Then
        Me.PARTICIPATION_DEPENDS_ON = "تم بنا الكشف بناء على منطقة " & Me.AREAS.AreaName.ToString
      Else
        If Not IsNothing(Me.CONSUMPTION_TYPE) Then
          Me.PARTICIPATION_DEPENDS_ON = "تم بناء الكشف بناء على نوع استهلاك " & Me.CONSUMPTION_TYPE.NativeName.ToString
        End If
      End If
    End If
  End Sub
  ''' <summary>
  ''' TEST_VAL records the last scope change: 0 when the consumption type is cleared, 2 when it is
  ''' set, 1 when the area is cleared and 3 when it is set. The Appearance rules read 2 to disable
  ''' AREAS and ALL_AREAS, and 3 to disable CONSUMPTION_TYPE and ALL_AREAS.
  ''' </summary>
  Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
    MyBase.OnChanged(propertyName, oldValue, newValue)
    Select Case propertyName
      Case "CONSUMPTION_TYPE"
        If IsNothing(Me.CONSUMPTION_TYPE) Then
          Me.TEST_VAL = 0
        Else
          Me.TEST_VAL = 2
        End If
      Case "AREAS"
        If IsNothing(Me.AREAS) Then
          Me.TEST_VAL = 1
        Else
          Me.TEST_VAL = 3
        End If

        Exit Select
      Case "SERVICE_TYPE"
        ' Narrows the consumption-type picker to the new service before the cycle and number are
        ' worked out.
        RefreshAvailableACCOUNTS()
        If Not IsNothing(Me.SERVICE_TYPE) Then
          ' Takes an open cycle (CSTATUS 'o') for this service; if there is none, FindObject
          ' returns Nothing and CYCLES is cleared.
          Me.CYCLES = Session.FindObject(Of BIS_CYCLES)(CriteriaOperator.Parse("CSTATUS = 'o' And SERVICE_TYPE ='" & Me.SERVICE_TYPE.Oid.ToString & "'"))
        End If
        If Not IsNothing(Me.SERVICE_TYPE) Then
          Dim ObjCYCLES As BIS_CYCLES = Session.FindObject(Of BIS_CYCLES)(CriteriaOperator.Parse("CSTATUS = 'o' And SERVICE_TYPE ='" & Me.SERVICE_TYPE.Oid.ToString & "'"))
          If Not IsNothing(ObjCYCLES) Then
            ' The raw query reads the first open cycle's Oid; Rows(0) needs at least one row,
            ' which the ObjCYCLES check above makes likely but relies on the database agreeing
            ' with the session.
            Dim TmpCycle As Guid = Session.ExecuteQuery("Select Oid from BIS_CYCLES where CSTATUS = 'o' And SERVICE_TYPE ='" & Me.SERVICE_TYPE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0)
            If IsNothing(TmpCycle) Then
              XtraMessageBox.Show("كافة الدورات مغلقة ، قم بفتح دورة جديدة")
            Else
              ' Next number is the highest PARTICIPATION_NO for this service and cycle plus one. A
              ' DBNull maximum, when no batch exists yet, counts as 0 and gives 1; existing
              ' numbers 1, 2 and 5 give 6.
              Dim MaxNo As Object = Session.ExecuteQuery("select MAX(PARTICIPATION_NO) from BIS_CREATE_READINGS where SERVICE_TYPE ='" & Me.SERVICE_TYPE.Oid.ToString & "' And CYCLES ='" & TmpCycle.ToString & "'").ResultSet(0).Rows(0).Values(0)
              Me.PARTICIPATION_NO = If(IsNothing(MaxNo) OrElse IsDBNull(MaxNo), 0, Convert.ToInt32(MaxNo)) + 1
            End If
          Else
            XtraMessageBox.Show("كافة الدورات مغلقة ، قم بفتح دورة جديدة")
          End If
        End If

        Exit Select
    End Select

  End Sub

  Private fAREAS As AREANAME
  ''' <summary>
  ''' NonPersistent, so the chosen area is not stored; it only feeds the scope text written at save
  ''' time and the appearance rules.
  ''' </summary>
  <NonPersistent(), Appearance("AREAS_Apperance", Enabled:=False, Criteria:="ALL_AREAS = 1 OR TEST_VAL = 2", Context:="DetailView")> _
  Public Property AREAS() As AREANAME
    Get
      Return fAREAS
    End Get
    Set(ByVal value As AREANAME)
      SetPropertyValue("AREAS", fAREAS, value)
    End Set
  End Property

  Private fALL_AREAS As Boolean
  ''' <summary>
  ''' ImmediatePostData makes ticking this re-evaluate at once the rules that disable AREAS and
  ''' CONSUMPTION_TYPE.
  ''' </summary>
  <ImmediatePostData(), Appearance("ALL_AREAS_Apperance", Enabled:=False, Criteria:="TEST_VAL = 2 or TEST_VAL = 3", Context:="DetailView")> _
  Public Property ALL_AREAS() As Boolean
    Get
      Return fALL_AREAS
    End Get
    Set(ByVal value As Boolean)
      SetPropertyValue("ALL_AREAS", fALL_AREAS, value)
    End Set
  End Property

  Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
  <DataSourceProperty("AvailableACCOUNTS"), Appearance("CONSUMPTION_TYPE_Apperance", Enabled:=False, Criteria:="ALL_AREAS = 1 or TEST_VAL = 3", Context:="DetailView"), ImmediatePostData()> _
  Public Property CONSUMPTION_TYPE() As BIS_CONSUMPTION_TYPES
    Get
      Return fCONSUMPTION_TYPE
    End Get
    Set(ByVal value As BIS_CONSUMPTION_TYPES)
      SetPropertyValue("CONSUMPTION_TYPE", fCONSUMPTION_TYPE, value)
    End Set
  End Property

  ''' <summary>
  ''' Built on first read from the object's own session and re-filtered on every read, so the picker
  ''' follows the current SERVICE_TYPE.
  ''' </summary>
  <Browsable(False)> _
  Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_CONSUMPTION_TYPES)
    Get
      If fAvailableACCOUNTS Is Nothing Then
        fAvailableACCOUNTS = New XPCollection(Of BIS_CONSUMPTION_TYPES)(Session)
      End If
      RefreshAvailableACCOUNTS()
      Return fAvailableACCOUNTS
    End Get
  End Property

  ''' <summary>
  ''' When SERVICE_TYPE is Nothing, no criteria is set, so the collection keeps whatever filter it
  ''' last had.
  ''' </summary>
  Public Sub RefreshAvailableACCOUNTS()
    If fAvailableACCOUNTS Is Nothing Then Return
    If Not IsNothing(Me.SERVICE_TYPE) Then
      fAvailableACCOUNTS.CriteriaString = "ServicesType = '" & Me.SERVICE_TYPE.Oid.ToString & "'"
    End If
  End Sub

  Private fAvailableACCOUNTS As XPCollection(Of BIS_CONSUMPTION_TYPES)



  Private fTEST_VAL As Integer
  <ImmediatePostData()> _
  Public Property TEST_VAL() As Integer
    Get
      Return fTEST_VAL
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("TEST_VAL", fTEST_VAL, value)
    End Set
  End Property


  Private fSERVICE_TYPE As BIS_SERVICES_TYPES
  <ImmediatePostData()> _
  Public Property SERVICE_TYPE() As BIS_SERVICES_TYPES
    Get
      Return fSERVICE_TYPE
    End Get
    Set(ByVal value As BIS_SERVICES_TYPES)
      SetPropertyValue("SERVICE_TYPE", fSERVICE_TYPE, value)
    End Set
  End Property

  ''' <summary>
  ''' Readings in this batch; the other end of the association is declared on BIS_READINGS.
  ''' </summary>
  <Association("BIS_READINGSS-CREATE_READING")> _
  Public ReadOnly Property BIS_READINGSS() As XPCollection(Of BIS_READINGS)
    Get
      Return GetCollection(Of BIS_READINGS)("BIS_READINGSS")
    End Get
  End Property

  Private fCYCLES As BIS_CYCLES
  ''' <summary>
  ''' Filled automatically with an open cycle when the service type changes; ImmediatePostData
  ''' pushes the change to the view at once.
  ''' </summary>
  <Association("BIS_CREATE_READINGSS-CYCLES"), ImmediatePostData()> _
  Public Property CYCLES() As BIS_CYCLES
    Get
      Return fCYCLES
    End Get
    Set(ByVal value As BIS_CYCLES)
      SetPropertyValue("CYCLES", fCYCLES, value)
    End Set
  End Property

  Private fPARTICIPATION_NO As Integer
  <ImmediatePostData()> _
  Public Property PARTICIPATION_NO() As Integer
    Get
      Return fPARTICIPATION_NO
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("PARTICIPATION_NO", fPARTICIPATION_NO, value)
    End Set
  End Property

  Private fPARTICIPATION_DATE As Date
  <ImmediatePostData()> _
  Public Property PARTICIPATION_DATE() As Date
    Get
      Return fPARTICIPATION_DATE
    End Get
    Set(ByVal value As Date)
      SetPropertyValue("PARTICIPATION_DATE", fPARTICIPATION_DATE, value)
    End Set
  End Property

  ''' <summary>
  ''' NonPersistent and False by default, so a reloaded object starts False again until it is saved
  ''' in this session.
  ''' </summary>
  Private fSAVE_VAL As Boolean = False
  <NonPersistent(), ImmediatePostData()> _
  Public Property SAVE_VAL() As Boolean
    Get
      Return fSAVE_VAL
    End Get
    Set(ByVal value As Boolean)
      SetPropertyValue("SAVE_VAL", fSAVE_VAL, value)
    End Set
  End Property

  ''' <summary>
  ''' Derived from PSTATUS: 'c' and 'n' each return a fixed text, and any other value falls back to
  ''' the stored _PARTICIPATION_STATUS.
  ''' </summary>
  <ImmediatePostData()> _
  Public Property PARTICIPATION_STATUS() As String
    Get
      If Me.PSTATUS = "c" Then
        Return "معتمد"
      ElseIf Me.PSTATUS = "n" Then
        Return "غير معتمد"
      Else
        Return Me._PARTICIPATION_STATUS
      End If
    End Get
    Set(ByVal value As String)
      SetPropertyValue("PARTICIPATION_STATUS", Me._PARTICIPATION_STATUS, value)
    End Set
  End Property
  Dim _PARTICIPATION_STATUS As String


  ''' <summary>
  ''' 'n' is written on every save; 'c' triggers the class-level rules that make the whole record
  ''' read-only and colour its list row.
  ''' </summary>
  Private fPSTATUS As Char
  <ImmediatePostData()> _
  Public Property PSTATUS() As Char
    Get
      Return fPSTATUS
    End Get
    Set(ByVal value As Char)
      SetPropertyValue("PSTATUS", fPSTATUS, value)
    End Set
  End Property

  Private fPARTICIPATION_DEPENDS_ON As String
  <ImmediatePostData()> _
  Public Property PARTICIPATION_DEPENDS_ON() As String
    Get
      Return fPARTICIPATION_DEPENDS_ON
    End Get
    Set(ByVal value As String)
      SetPropertyValue("PARTICIPATION_DEPENDS_ON", fPARTICIPATION_DEPENDS_ON, value)
    End Set
  End Property

  ''' <summary>
  ''' CRDate and CRUser are written once, on the first save; LUDate and LUUser are overwritten on
  ''' each save.
  ''' </summary>
  Private _cRDate As DateTime
  <ImmediatePostData()> _
  Public Property CRDate() As DateTime
    Get
      Return _cRDate
    End Get
    Set(ByVal value As DateTime)
      SetPropertyValue("CRDate", _cRDate, value)
    End Set
  End Property

  Private _cRUser As SecuritySystemUser
  <ImmediatePostData()> _
  Public Property CRUser() As SecuritySystemUser
    Get
      Return _cRUser
    End Get
    Set(ByVal value As SecuritySystemUser)
      SetPropertyValue("CRUser", _cRUser, value)
    End Set
  End Property

  Private _lUDate As DateTime
  <ImmediatePostData()> _
  Public Property LUDate() As DateTime
    Get
      Return _lUDate
    End Get
    Set(ByVal value As DateTime)
      SetPropertyValue("LUDate", _lUDate, value)
    End Set
  End Property

  Private _lUUser As SecuritySystemUser
  <ImmediatePostData()> _
  Public Property LUUser() As SecuritySystemUser
    Get
      Return _lUUser
    End Get
    Set(ByVal value As SecuritySystemUser)
      SetPropertyValue("LUUser", _lUUser, value)
    End Set
  End Property

End Class
