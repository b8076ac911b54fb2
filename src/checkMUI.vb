Imports System.Globalization

''' <summary>
''' Tells the user's UI language, the MUI language that the texts and the privacy link follow.
''' </summary>
Public Class checkMUI

    ''' <summary>
    ''' The UI language as "ll-CC". Throws when no UI language can be told (the invariant
    ''' culture), so the caller keeps its default locale.
    ''' </summary>
    Public Function GetMUILocale() As String
        Dim uiCulture As CultureInfo = CultureInfo.CurrentUICulture
        If uiCulture.Name = "" Then
            Throw New InvalidOperationException("No UI language is set")
        End If
        Return CultureInfo.CreateSpecificCulture(uiCulture.Name).Name
    End Function

    ''' <summary>
    ''' The language-country code of the UI language, as the privacy statement link needs it.
    ''' </summary>
    Public Function GetLangCountryCode() As String
        Return GetMUILocale()
    End Function

End Class
