' Shared declarations and helpers for the CDW device code: it declares the Win32 entry points the
' program calls, holds the drawer numbers and service names, and keeps process-wide state. The
' three Convert functions turn OPOS result codes and vendor extended codes into symbolic names or
' into localized text, looked up as "str" plus a resource id from Const_Renamed. JpFlag is set
' only by GetLanguageInfo, so that call must run before JpFlag is read. The m_lError* fields are
' public globals through which a caller hands codes to ExplainForm, which reads m_lErrorSave and
' m_lErrorExtSave when it loads.
Option Explicit On

Module Common

	''' <summary>
	''' ANSI variant. GetInfo in ExplainForm passes a 256-character buffer and its length as
	''' cchData. The return value counts the characters written including the terminating null, or
	''' is 0 on failure.
	''' </summary>
	Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
	''' <summary>
	''' Registry calls take Integer handles, matching the Integer HKEY_LOCAL_MACHINE value in
	''' Const_Renamed. RegOpenKey writes the opened handle into phkResult and returns ERROR_SUCCESS
	''' (0) on success.
	''' </summary>
	Public Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
	Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
	Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer

	''' <summary>
	''' Returns a 16-bit LANGID. GetLanguageInfo keeps only its primary-language bits.
	''' </summary>
	Public Declare Function GetUserDefaultUILanguage Lib "kernel32" Alias "GetUserDefaultUILanguage" () As Short	'WinNT
	''' <summary>
	''' Returns the system ANSI code page number, which GetLanguageInfo compares with CP_SHIFT_JIS
	''' (932).
	''' </summary>
	Public Declare Function GetACP Lib "kernel32" Alias "GetACP" () As Integer										'Win9x

    Public Const CDW1_NO As Integer = 1		'CDW1
    Public Const CDW2_NO As Integer = 2		'CDW2

    '80020084 P(88)
    Public Const DeviceName1 As String = "CALTETIX.CDW.1"            'MPF side panel CashDrawer
    '80020085 P(88)
    Public Const DeviceName2 As String = "CALTETIX.CDW.2"            'DKB lower panel CashDrawer

    '	=============================================================================
    '	CONVERT Error Code
    '	=============================================================================
    Public Function ConvertErrorCode(ByRef lError As Integer) As String

        ' Maps an OPOS result code to its symbolic name. Anything outside 101–114 falls to Case
        ' Else, so 111 yields "OPOS_E_FAILURE" while OPOS_SUCCESS (0) yields "Other: 0".
        Select Case lError
            Case Const_Renamed.OPOS_E_CLOSED
                ConvertErrorCode = "OPOS_E_CLOSED"
            Case Const_Renamed.OPOS_E_CLAIMED
                ConvertErrorCode = "OPOS_E_CLAIMED"
            Case Const_Renamed.OPOS_E_NOTCLAIMED
                ConvertErrorCode = "OPOS_E_NOTCLAIMED"
            Case Const_Renamed.OPOS_E_NOSERVICE
                ConvertErrorCode = "OPOS_E_NOSERVICE"
            Case Const_Renamed.OPOS_E_DISABLED
                ConvertErrorCode = "OPOS_E_DISABLED"
            Case Const_Renamed.OPOS_E_ILLEGAL
                ConvertErrorCode = "OPOS_E_ILLEGAL"
            Case Const_Renamed.OPOS_E_NOHARDWARE
                ConvertErrorCode = "OPOS_E_NOHARDWARE"
            Case Const_Renamed.OPOS_E_OFFLINE
                ConvertErrorCode = "OPOS_E_OFFLINE"
            Case Const_Renamed.OPOS_E_NOEXIST
                ConvertErrorCode = "OPOS_E_NOEXIST"
            Case Const_Renamed.OPOS_E_EXISTS
                ConvertErrorCode = "OPOS_E_EXISTS"
            Case Const_Renamed.OPOS_E_FAILURE
                ConvertErrorCode = "OPOS_E_FAILURE"
            Case Const_Renamed.OPOS_E_TIMEOUT
                ConvertErrorCode = "OPOS_E_TIMEOUT"
            Case Const_Renamed.OPOS_E_BUSY
                ConvertErrorCode = "OPOS_E_BUSY"
            Case Const_Renamed.OPOS_E_EXTENDED
                ConvertErrorCode = "OPOS_E_EXTENDED"
            Case Else
                ConvertErrorCode = "Other: " + CStr(lError)
        End Select

    End Function

    '	=============================================================================
    '	CONVERT Explanation_CDW
    '	=============================================================================
    Public Function ConvertExplanation_CDW(ByRef lErrorExt As Integer) As String

        ' Names only the three vendor extended codes 201, 202 and 210. For example, 203 gives
        ' "Other: 203".
        Select Case lErrorExt
            Case Const_Renamed.OPOS_CALTETIX_ECASH_OPEN
                ConvertExplanation_CDW = "OPOS_CALTETIX_ECASH_OPEN"
            Case Const_Renamed.OPOS_CALTETIX_ECASH_SYSTEM
                ConvertExplanation_CDW = "OPOS_CALTETIX_ECASH_SYSTEM"
            Case Const_Renamed.OPOS_CALTETIX_ECASH_ETC
                ConvertExplanation_CDW = "OPOS_CALTETIX_ECASH_ETC"
            Case Else
                ConvertExplanation_CDW = "Other: " + CStr(lErrorExt)
        End Select

    End Function

    '	=============================================================================
    '	CONVERT Explanation_CDW
    '	=============================================================================
    Public Function ConvertExplanationRes_CDW(ByRef lErrorExt As Integer) As String

        ' Each key is "str" plus the decimal id. For example, IDS_OPOS_CALTETIX_ECASH_OPEN (&H7535
        ' = 30005) looks up "str30005". Unknown codes return the literal "Other", which is not
        ' localized.
        Select Case lErrorExt
            Case Const_Renamed.OPOS_CALTETIX_ECASH_OPEN
                ' ResourceManager.GetString returns Nothing when no resource has that key, so a
                ' missing string reaches the caller as Nothing rather than as "Other".
                ConvertExplanationRes_CDW = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_CALTETIX_ECASH_OPEN)
            Case Const_Renamed.OPOS_CALTETIX_ECASH_SYSTEM
                ConvertExplanationRes_CDW = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_CALTETIX_ECASH_SYSTEM)
            Case Const_Renamed.OPOS_CALTETIX_ECASH_ETC
                ConvertExplanationRes_CDW = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_CALTETIX_ECASH_ETC)
            Case Else
                ConvertExplanationRes_CDW = "Other"
        End Select

    End Function

    ''' <summary>
    ''' True only when the ANSI code page is 932 and the UI primary language is Japanese.
    ''' ExplainForm reads it to choose fonts.
    ''' </summary>
    Public JpFlag As Boolean

    Public Sub GetLanguageInfo()
        Dim CodePageNum As Integer
        Dim LangCode As Short

        CodePageNum = GetACP()
        LangCode = GetUserDefaultUILanguage()
        ' Keeps the low 10 bits, which hold the primary language id. For example, a Japanese UI
        ' LANGID of &H411 becomes &H11 and matches LANG_JAPANESE, because the sublanguage bits
        ' above are dropped.
        LangCode = LangCode And &H3FF

        ' Both tests must pass. A Japanese UI on any code page other than 932, or any other UI
        ' language on code page 932, leaves JpFlag False.
        If (CP_SHIFT_JIS = CodePageNum) And (LANG_JAPANESE = LangCode) Then
            JpFlag = True
        Else
            JpFlag = False
        End If

    End Sub

    ''' <summary>
    ''' Result code and extended result code shown by ExplainForm. ExplainForm.ErrorCode and
    ''' ErrorCodeEx write them, and ExplanSet_Proc reads them only when the form loads, so they must
    ''' be set before the form is shown.
    ''' </summary>
    Public m_lErrorSave As Integer			'Error Code
    Public m_lErrorExtSave As Integer		'Error Code

    Public DeviceUnusedFlag As Boolean



    ''' <summary>
    ''' Two further pairs of result/extended-code slots, separate from m_lErrorSave and
    ''' m_lErrorExtSave. Writing them does not change what ExplainForm displays.
    ''' </summary>
    Public m_lErrorSave1 As Integer			'Error Code
    Public m_lErrorExtSave1 As Integer		'Error Code
    Public m_lErrorSave2 As Integer			'Error Code
    Public m_lErrorExtSave2 As Integer		'Error Code

End Module
