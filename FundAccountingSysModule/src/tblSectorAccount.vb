' Persisted link that gives a sector an account together with a BuyPrice. The tblSector reference
' carries the association, so assigning it adds this record to that sector's collection. Account
' is a plain reference with no association, so tblAccount gets no list of these records.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class tblSectorAccount
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _tblSector As tblSector
	Private _account As tblAccount
	Private _buyPrice As Double
	Public Property Account() As tblAccount
		Get
			Return _account
		End Get
		Set(ByVal value As tblAccount)
			SetPropertyValue(Of tblAccount)("Account", _account, value)
		End Set
	End Property
	''' <summary>
	''' BuyPrice is a Double with no range check in this class; zero and negative values are
	''' accepted.
	''' </summary>
	Public Property BuyPrice() As Double
		Get
			Return _buyPrice
		End Get
		Set(ByVal value As Double)
			SetPropertyValue(Of Double)("BuyPrice", _buyPrice, value)
		End Set
	End Property
	<Association("SectorAccounts-tblSector")> _
	Public Property tblSector() As tblSector
		Get
			Return _tblSector
		End Get
		Set(ByVal value As tblSector)
			SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
		End Set
	End Property
End Class
