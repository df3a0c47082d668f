' Defines one comma-delimited output record for the FileHelpers library: a person code, ten
' amounts, a 28-space filler, a type field, and page, line and salary-date fields. FileHelpers
' writes the public fields in declaration order, so moving a field moves its column. The converter
' classes below turn each field into fixed-width text, padding numbers with zeros and codes with
' spaces.
Imports FileHelpers
<DelimitedRecord(",")> _
Public Class RenveNex_Export

    <FieldConverter(GetType(PadBlank5Converter))> _
    Public PersonCode As String
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OT1 As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OT2 As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OT3 As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OT4 As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OT5 As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public Diligent As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public Travel As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OutLunch As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public Comm As Decimal
    <FieldConverter(GetType(TwoDecimalConverter))> _
    Public OtherInCome As Decimal
    ''' <summary>
    ''' Has no converter, so each record writes this 28-space filler as its own column unless the
    ''' caller assigns another value.
    ''' </summary>
    Public Space As String = Strings.Space(28)
    ''' <summary>
    ''' Has no converter, so it is written exactly as assigned.
    ''' </summary>
    Public FromType As String
    <FieldConverter(GetType(Pad3Converter))> _
    Public PageNo As String
    <FieldConverter(GetType(Pad2Converter))> _
    Public LineNo As String
    <FieldConverter(GetType(PadBlank6Converter))> _
    Public SalaryDate As String

End Class

Class TwoDecimalConverter
    Inherits FileHelpers.ConverterBase

    Public Overrides Function StringToField(ByVal from As String) As Object
        Dim value As Decimal = Convert.ToDecimal(from)
        Return Decimal.Divide(value, 100)
    End Function

    Public Overrides Function FieldToString(ByVal from As Object) As String
        Dim d As Decimal = CType(from, Decimal)
        ' The pattern gives at least six integer digits and exactly two decimals, so 12.5 becomes
        ' 000012.50 and 3.456 rounds to 000003.46; a larger value keeps all its digits, so the
        ' width is not capped.
        Return d.ToString("000000.00")
    End Function

End Class

Class Pad3Converter
    Inherits FileHelpers.ConverterBase

    Public Overrides Function StringToField(ByVal from As String) As Object
        Return ""
    End Function

    Public Overrides Function FieldToString(ByVal from As Object) As String
        Dim s As String = from
        ' Pads on the left with zeros to three characters, so "7" becomes "007". A longer string
        ' is written unchanged.
        Return s.PadLeft(3, "0")
    End Function

End Class

Class Pad2Converter
    Inherits FileHelpers.ConverterBase

    Public Overrides Function StringToField(ByVal from As String) As Object
        Return ""
    End Function

    Public Overrides Function FieldToString(ByVal from As Object) As String
        Dim s As String = from
        ' Pads on the left with zeros to two characters, so "4" becomes "04".
        Return s.PadLeft(2, "0")
    End Function

End Class

Class PadBlank6Converter
    Inherits FileHelpers.ConverterBase

    Public Overrides Function StringToField(ByVal from As String) As Object
        Return ""
    End Function

    Public Overrides Function FieldToString(ByVal from As Object) As String
        Dim s As String = from
        ' Pads on the left with spaces to six characters, so "abc" becomes "   abc".
        Return s.PadLeft(6, " ")
    End Function

End Class

Class PadBlank5Converter
    Inherits FileHelpers.ConverterBase

    Public Overrides Function StringToField(ByVal from As String) As Object
        Return ""
    End Function

    Public Overrides Function FieldToString(ByVal from As Object) As String
        Dim s As String = from
        ' Pads on the left with spaces to five characters, so "123" becomes "  123".
        Return s.PadLeft(5, " ")
    End Function

End Class
