' Holds a persistent XPO note on an edited reading. It stores a date, customer, cycle,
' participation record, and the previous and new readings. On construction it takes the next
' serial number as one above the highest stored SerialNo. It links to readings and bill headers
' through two named associations. An appearance rule disables every view item while the
' non-persistent SAVE_VAL flag is set.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Data

''' <summary>
''' TargetItems "*" with Enabled False makes every item read-only in any context once SAVE_VAL
''' evaluates true, here written as the comparison SAVE_VAL = 1.
''' </summary>
<DefaultClassOptions()> _
<Appearance("DisableEditReadingsViewWhenSavingDone", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SAVE_VAL = 1", Enabled:=False, Priority:=0)>
Public Class BIS_EDIT_READING_NOTE
    Inherits BaseObject


    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' If the highest stored SerialNo is 7, the new note gets 8.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_EDIT_READING_NOTE), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    ''' <summary>
    ''' Both save hooks only call the base class, so saving adds no logic of its own here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
    End Sub

    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
    End Sub

#Region "Fields"

    Private _serialNo As Long
    <ImmediatePostData()>
    Public Property SerialNo() As Long
        Get
            SerialNo = _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private fNOTE_DATE As Date
    <ImmediatePostData()>
    Public Property NOTE_DATE() As Date
        Get
            Return fNOTE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("NOTE_DATE", fNOTE_DATE, value)
        End Set
    End Property
    Private fCUSTOMER As BIS_CUSTOMER
    <ImmediatePostData()>
    Public Property CUSTOMER() As BIS_CUSTOMER
        Get
            Return fCUSTOMER
        End Get
        Set(ByVal value As BIS_CUSTOMER)
            SetPropertyValue(Of BIS_CUSTOMER)("CUSTOMER", fCUSTOMER, value)
        End Set
    End Property

    Private fCYCLE_NO As BIS_CYCLES
    <ImmediatePostData()>
    Public Property CYCLE_NO() As BIS_CYCLES
        Get
            Return fCYCLE_NO
        End Get
        Set(ByVal value As BIS_CYCLES)
            SetPropertyValue(Of BIS_CYCLES)("CYCLE_NO", fCYCLE_NO, value)
        End Set
    End Property

    Private fPARTICIPATION_NO As BIS_CREATE_READINGS
    <ImmediatePostData()>
    Public Property PARTICIPATION_NO() As BIS_CREATE_READINGS
        Get
            Return fPARTICIPATION_NO
        End Get
        Set(ByVal value As BIS_CREATE_READINGS)
            SetPropertyValue(Of BIS_CREATE_READINGS)("PARTICIPATION_NO", fPARTICIPATION_NO, value)
        End Set
    End Property

    Private fPREVIOUS_READING As Decimal
    <ImmediatePostData()>
    Public Property PREVIOUS_READING() As Decimal
        Get
            Return fPREVIOUS_READING
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("PREVIOUS_READING", fPREVIOUS_READING, value)
        End Set
    End Property

    Private fNEW_READING As Decimal
    <ImmediatePostData()>
    Public Property NEW_READING() As Decimal
        Get
            Return fNEW_READING
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("NEW_READING", fNEW_READING, value)
        End Set
    End Property

    ''' <summary>
    ''' The flag starts False and, being NonPersistent, is never stored, so each loaded note begins
    ''' with the appearance rule inactive.
    ''' </summary>
    Private fSAVE_VAL As Boolean = False
    <ImmediatePostData(), NonPersistent()>
    Public Property SAVE_VAL() As Boolean
        Get
            SAVE_VAL = fSAVE_VAL
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SAVE_VAL", fSAVE_VAL, value)
        End Set
    End Property

#End Region

#Region "Collections"

    ''' <summary>
    ''' XPO pairs this collection with the property on the other class that carries the same
    ''' association name, and GetCollection returns the collection registered under the property
    ''' name given.
    ''' </summary>
    <ImmediatePostData(), Association("BIS_READINGSs-BIS_EDIT_READING_NOTE")>
    Public ReadOnly Property BIS_READINGSs() As XPCollection(Of BIS_READINGS)
        Get
            BIS_READINGSs = GetCollection(Of BIS_READINGS)("BIS_READINGSs")
        End Get
    End Property

    ''' <summary>
    ''' Bill headers are linked through a second, separately named association, so they are kept
    ''' apart from the readings collection.
    ''' </summary>
    <ImmediatePostData(), Association("BIS_BILL_HEADERs-BIS_EDIT_READING_NOTE")>
    Public ReadOnly Property BIS_BILL_HEADERs() As XPCollection(Of BIS_BILL_HEADER)
        Get
            BIS_BILL_HEADERs = GetCollection(Of BIS_BILL_HEADER)("BIS_BILL_HEADERs")
        End Get
    End Property

#End Region


End Class
