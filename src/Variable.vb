''' <summary>
''' Values shared by the forms: the language in use, the language of the system at start-up (used
''' when the Language setting is AUTO), and the instrument's firmware version from *IDN?.
''' </summary>
Module Variable
    Public aplilang As String
    Public defaultlang As String = System.Globalization.CultureInfo.CurrentUICulture.Name
    Public version As Double
End Module
