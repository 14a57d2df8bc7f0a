Imports System
Imports System.Text

''' <summary>
''' Describes a currency for spelling amounts in Arabic words: its names by count (one, two, three
''' to ten, eleven and more) for the whole units and for the parts, their grammatical gender, and
''' how many digits of parts make one unit (2 for 100 piastres, 3 for 1000 fils).
''' </summary>
Public Class CurrencyInfo

    Public Enum Currencies
        Syria = 0
        JD = 1
    End Enum

    Public Property CurrencyID As Currencies
    Public Property CurrencyCode As String
    Public Property IsCurrencyNameFeminine As Boolean
    Public Property Arabic1CurrencyName As String
    Public Property Arabic2CurrencyName As String
    Public Property Arabic310CurrencyName As String
    Public Property Arabic1199CurrencyName As String
    Public Property IsCurrencyPartNameFeminine As Boolean
    Public Property Arabic1CurrencyPartName As String
    Public Property Arabic2CurrencyPartName As String
    Public Property Arabic310CurrencyPartName As String
    Public Property Arabic1199CurrencyPartName As String
    ''' <summary>Number of decimal digits of the part: 2 for a hundredth, 3 for a thousandth.</summary>
    Public Property PartPrecision As Integer

    Public Sub New(ByVal currency As Currencies)
        CurrencyID = currency
        Select Case currency
            Case Currencies.Syria
                CurrencyCode = "SYP"
                IsCurrencyNameFeminine = True
                Arabic1CurrencyName = "ليرة سورية"
                Arabic2CurrencyName = "ليرتان سوريتان"
                Arabic310CurrencyName = "ليرات سورية"
                Arabic1199CurrencyName = "ليرة سورية"
                IsCurrencyPartNameFeminine = False
                Arabic1CurrencyPartName = "قرش"
                Arabic2CurrencyPartName = "قرشان"
                Arabic310CurrencyPartName = "قروش"
                Arabic1199CurrencyPartName = "قرشاً"
                PartPrecision = 2
            Case Currencies.JD
                CurrencyCode = "JOD"
                IsCurrencyNameFeminine = False
                Arabic1CurrencyName = "دينار أردني"
                Arabic2CurrencyName = "ديناران أردنيان"
                Arabic310CurrencyName = "دنانير أردنية"
                Arabic1199CurrencyName = "ديناراً أردنياً"
                IsCurrencyPartNameFeminine = False
                Arabic1CurrencyPartName = "فلس"
                Arabic2CurrencyPartName = "فلسان"
                Arabic310CurrencyPartName = "فلوس"
                Arabic1199CurrencyPartName = "فلساً"
                PartPrecision = 3
        End Select
    End Sub
End Class

''' <summary>
''' Spells an amount of money in Arabic words, as printed on vouchers and retirement slips, for
''' example 1250.5 Syrian pounds gives
''' "فقط ألف ومئتان وخمسون ليرة سورية وخمسون قرشاً لا غير". The amount is rounded to the
''' currency's part precision; a negative amount is spelled with "سالب" before it.
''' </summary>
Public Class ToWord

    Private ReadOnly _number As Decimal
    Private ReadOnly _currency As CurrencyInfo
    Private _intPart As Decimal
    Private _partValue As Integer

    Public Const ArabicPrefixText As String = "فقط"
    Public Const ArabicSuffixText As String = "لا غير"

    Private Shared ReadOnly OnesMasculine As String() = {"", "واحد", "اثنان", "ثلاثة", "أربعة", "خمسة", "ستة", "سبعة", "ثمانية", "تسعة"}
    Private Shared ReadOnly OnesFeminine As String() = {"", "واحدة", "اثنتان", "ثلاث", "أربع", "خمس", "ست", "سبع", "ثمان", "تسع"}
    Private Shared ReadOnly TeensMasculine As String() = {"عشرة", "أحد عشر", "اثنا عشر", "ثلاثة عشر", "أربعة عشر", "خمسة عشر", "ستة عشر", "سبعة عشر", "ثمانية عشر", "تسعة عشر"}
    Private Shared ReadOnly TeensFeminine As String() = {"عشر", "إحدى عشرة", "اثنتا عشرة", "ثلاث عشرة", "أربع عشرة", "خمس عشرة", "ست عشرة", "سبع عشرة", "ثماني عشرة", "تسع عشرة"}
    Private Shared ReadOnly Tens As String() = {"", "", "عشرون", "ثلاثون", "أربعون", "خمسون", "ستون", "سبعون", "ثمانون", "تسعون"}
    Private Shared ReadOnly Hundreds As String() = {"", "مائة", "مئتان", "ثلاثمائة", "أربعمائة", "خمسمائة", "ستمائة", "سبعمائة", "ثمانمائة", "تسعمائة"}

    ' Scale words by group (thousand, million, billion, trillion): one, two, three to ten, eleven
    ' and more.
    Private Shared ReadOnly Scale1 As String() = {"", "ألف", "مليون", "مليار", "تريليون"}
    Private Shared ReadOnly Scale2 As String() = {"", "ألفان", "مليونان", "ملياران", "تريليونان"}
    Private Shared ReadOnly Scale310 As String() = {"", "آلاف", "ملايين", "مليارات", "تريليونات"}
    Private Shared ReadOnly Scale1199 As String() = {"", "ألفاً", "مليوناً", "ملياراً", "تريليوناً"}

    Public Sub New(ByVal number As Decimal, ByVal currency As CurrencyInfo)
        _number = number
        _currency = currency
        Dim absolute As Decimal = Math.Round(Math.Abs(number), currency.PartPrecision, MidpointRounding.AwayFromZero)
        _intPart = Decimal.Truncate(absolute)
        _partValue = CInt((absolute - _intPart) * CDec(Math.Pow(10, currency.PartPrecision)))
    End Sub

    ''' <summary>
    ''' The amount in Arabic words, between "فقط" and "لا غير".
    ''' </summary>
    Public Function ConvertToArabic() As String
        Dim result As New StringBuilder()
        If _number < 0 AndAlso (_intPart > 0 OrElse _partValue > 0) Then
            result.Append("سالب ")
        End If

        If _intPart > 0 Then
            result.Append(SpellCounted(_intPart, _currency.IsCurrencyNameFeminine, _currency.Arabic1CurrencyName, _currency.Arabic2CurrencyName, _currency.Arabic310CurrencyName, _currency.Arabic1199CurrencyName))
        ElseIf _partValue = 0 Then
            result.Append("صفر ")
            result.Append(_currency.Arabic1CurrencyName)
        End If

        If _partValue > 0 Then
            If _intPart > 0 Then
                result.Append(" و")
            End If
            result.Append(SpellCounted(_partValue, _currency.IsCurrencyPartNameFeminine, _currency.Arabic1CurrencyPartName, _currency.Arabic2CurrencyPartName, _currency.Arabic310CurrencyPartName, _currency.Arabic1199CurrencyPartName))
        End If

        Return ArabicPrefixText & " " & result.ToString() & " " & ArabicSuffixText
    End Function

    ''' <summary>
    ''' Spells a whole number (above zero) group by group from the highest, joined with "و". One
    ''' and two of a scale are the scale word alone ("ألف", "ألفان"); the ones of the counted noun
    ''' follow its gender.
    ''' </summary>
    Private Shared Function SpellWhole(ByVal value As Decimal, ByVal feminine As Boolean) As String
        Dim groups As New List(Of Integer)()
        Dim rest As Decimal = value
        While rest > 0
            groups.Add(CInt(rest Mod 1000))
            rest = Decimal.Truncate(rest / 1000)
        End While

        Dim parts As New List(Of String)()
        For scale As Integer = groups.Count - 1 To 0 Step -1
            Dim group As Integer = groups(scale)
            If group = 0 Then Continue For
            If scale = 0 Then
                parts.Add(SpellGroup(group, feminine))
            ElseIf scale >= Scale1.Length Then
                ' Beyond trillions no Arabic word is used here: the group is spelled with
                ' trillions repeated, which no salary or voucher reaches.
                parts.Add(SpellGroup(group, False) & " " & Scale1199(Scale1.Length - 1))
            ElseIf group = 1 Then
                parts.Add(Scale1(scale))
            ElseIf group = 2 Then
                parts.Add(Scale2(scale))
            Else
                Dim lastTwo As Integer = group Mod 100
                Dim word As String
                If lastTwo >= 3 AndAlso lastTwo <= 10 Then
                    word = Scale310(scale)
                ElseIf lastTwo >= 11 Then
                    word = Scale1199(scale)
                Else
                    word = Scale1(scale)
                End If
                parts.Add(SpellGroup(group, False) & " " & word)
            End If
        Next
        Return String.Join(" و", parts)
    End Function

    ''' <summary>
    ''' Spells 1 to 999: hundreds, then the ones before the tens ("خمسة وعشرون").
    ''' </summary>
    Private Shared Function SpellGroup(ByVal value As Integer, ByVal feminine As Boolean) As String
        Dim parts As New List(Of String)()
        Dim hundred As Integer = value \ 100
        Dim rest As Integer = value Mod 100
        If hundred > 0 Then
            parts.Add(Hundreds(hundred))
        End If
        If rest > 0 Then
            Dim ones As String() = If(feminine, OnesFeminine, OnesMasculine)
            If rest < 10 Then
                parts.Add(ones(rest))
            ElseIf rest < 20 Then
                parts.Add(If(feminine, TeensFeminine, TeensMasculine)(rest - 10))
            Else
                Dim unit As Integer = rest Mod 10
                If unit = 0 Then
                    parts.Add(Tens(rest \ 10))
                Else
                    Dim unitWord As String = ones(unit)
                    If unit = 1 Then unitWord = If(feminine, "إحدى", "واحد")
                    parts.Add(unitWord & " و" & Tens(rest \ 10))
                End If
            End If
        End If
        Return String.Join(" و", parts)
    End Function

    ''' <summary>
    ''' A number with its counted noun: one is the noun with "one" after it ("ليرة سورية واحدة"),
    ''' two is the dual alone ("ليرتان سوريتان"); otherwise the number is followed by the plural
    ''' when its last two digits are 3 to 10, by the accusative singular for 11 to 99, and by the
    ''' singular otherwise (100, 1000, 102...).
    ''' </summary>
    Private Shared Function SpellCounted(ByVal value As Decimal, ByVal feminine As Boolean, ByVal one As String, ByVal two As String, ByVal threeToTen As String, ByVal elevenAndMore As String) As String
        If value = 1 Then
            Return one & " " & If(feminine, OnesFeminine(1), OnesMasculine(1))
        ElseIf value = 2 Then
            Return two
        End If
        Dim lastTwo As Integer = CInt(value Mod 100)
        Dim name As String
        If lastTwo >= 3 AndAlso lastTwo <= 10 Then
            name = threeToTen
        ElseIf lastTwo >= 11 Then
            name = elevenAndMore
        Else
            name = one
        End If
        Return SpellWhole(value, feminine) & " " & name
    End Function
End Class
