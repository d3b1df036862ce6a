Imports System.Globalization
Imports System.Runtime.CompilerServices

''' <summary>
''' Conversions between numbers and the instrument's number strings ("500", "1.500",
''' "12.50"). The instrument writes numbers the same way whatever the user's culture, so they are
''' read and written with the invariant culture unless useCurrentCulture is True.
''' </summary>
Public Module StringExtensions

    <Extension()>
    Public Function StringToDouble(ByVal value As String, Optional ByVal useCurrentCulture As Boolean = False) As Double
        Return Double.Parse(value, NumberStyles.Float, NumberCulture(useCurrentCulture))
    End Function

    <Extension()>
    Public Function StringToDecimal(ByVal value As String, Optional ByVal useCurrentCulture As Boolean = False) As Decimal
        Return Decimal.Parse(value, NumberStyles.Float, NumberCulture(useCurrentCulture))
    End Function

    <Extension()>
    Public Function ValueToString(Of T As IFormattable)(ByVal value As T, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    Private Function NumberCulture(ByVal useCurrentCulture As Boolean) As CultureInfo
        If useCurrentCulture Then Return CultureInfo.CurrentCulture
        Return CultureInfo.InvariantCulture
    End Function

End Module
