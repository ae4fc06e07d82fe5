Option Explicit On

Module Locale
    'Locale Type constants.

    Public Const LOCALE_SENGLANGUAGE As Long = &H1001   'English name of language
    Public Const LOCALE_SENGCOUNTRY As Long = &H1002    'English name of country
    Public Const LOCALE_SISO639LANGNAME As Long = &H59   'ISO abbreviated language name
    Public Const LOCALE_SISO3166CTRYNAME As Long = &H5A  '2 character ISO abbreviated country name
    Public Const LOCALE_SNATIVECURRNAME As Long = &H1008  'Native name of currency
    Public Const LOCALE_IDEFAULTEBCDICCODEPAGE As Long = &H1012  ' default EBCDIC code page
    Public Const LOCALE_SSORTNAME As Long = &H1013           'Name of sort order

    'Locale API functions.

    Declare Function GetThreadLocale Lib "kernel32" () As Long
    Declare Function GetSystemDefaultLCID Lib "kernel32" () As Long

    ''' <summary>
    ''' The GetLocaleInfoA alias is the ANSI form, so the text comes back as ANSI characters.
    ''' </summary>
    Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer

    Function GetUserLocaleInfo(ByVal dwLocaleID As Long, ByVal dwLCType As Long) As String
        Dim sRet As String
        Dim nRet As Integer

        sRet = ""
        ' A zero-length buffer makes this call return the needed size, counting the closing null,
        ' without copying any text.
        nRet = GetLocaleInfo(CInt(dwLocaleID), CInt(dwLCType), sRet, Len(sRet))
        If nRet Then
            sRet = Space(nRet)
            nRet = GetLocaleInfo(CInt(dwLocaleID), CInt(dwLCType), sRet, Len(sRet))
            ' Drop the closing null. If either call returns zero, the function returns Nothing.
            If nRet Then GetUserLocaleInfo = Left$(sRet, nRet - 1)
        End If
    End Function
End Module
