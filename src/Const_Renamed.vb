' Central numeric constants: string-resource ids, OPOS result and extended codes, power-state
' values, and Win32 locale, registry and language values. Resource ids become lookup keys by
' prefixing "str", so IDS_DLG_TITLE (20208) is looked up as "str20208", and each id must match a
' resource name exactly. The OPOS_E_* codes and IDS_OPOS_E_* ids run in parallel, and
' ExplainForm.ConvertExplanation pairs them case by case.
Option Explicit On

Module Const_Renamed

#Region "  "

    ''' <summary>
    ''' Message ids for the standard OPOS errors follow 20000 + (code − 100): OPOS_E_CLOSED (101)
    ''' maps to 20001 and OPOS_E_EXTENDED (114) to 20014. The hex literal and the trailing decimal
    ''' comment must agree, because the decimal form is what appears in the resource key.
    ''' </summary>
    Public Const IDS_OPOS_E_CLOSED As Short = &H4E21s                 '20001
    Public Const IDS_OPOS_E_CLAIMED As Short = &H4E22s                '20002
    Public Const IDS_OPOS_E_NOTCLAIMED As Short = &H4E23s             '20003
    Public Const IDS_OPOS_E_NOSERVICE As Short = &H4E24s              '20004
    Public Const IDS_OPOS_E_DISABLED As Short = &H4E25s               '20005
    Public Const IDS_OPOS_E_ILLEGAL As Short = &H4E26s                '20006
    Public Const IDS_OPOS_E_NOHARDWARE As Short = &H4E27s             '20007
    Public Const IDS_OPOS_E_OFFLINE As Short = &H4E28s                '20008
    Public Const IDS_OPOS_E_NOEXIST As Short = &H4E29s                '20009
    Public Const IDS_OPOS_E_EXISTS As Short = &H4E2As                 '20010
    Public Const IDS_OPOS_E_FAILURE As Short = &H4E2Bs                '20011
    Public Const IDS_OPOS_E_TIMEOUT As Short = &H4E2Cs                '20012
    Public Const IDS_OPOS_E_BUSY As Short = &H4E2Ds                   '20013
    Public Const IDS_OPOS_E_EXTENDED As Short = &H4E2Es               '20014

    Public Const IDS_COMMON_0201 As Short = &H4EE9s                   '20201
    Public Const IDS_COMMON_0202 As Short = &H4EEAs                   '20202
    Public Const IDS_COMMON_0203 As Short = &H4EEBs                   '20203
    Public Const IDS_COMMON_0204 As Short = &H4EECs                   '20204
    Public Const IDS_COMMON_0205 As Short = &H4EEDs                   '20205
    Public Const IDS_COMMON_0206 As Short = &H4EEEs                   '20206
    Public Const IDS_COMMON_0207 As Short = &H4EEFs                   '20207
    ''' <summary>
    ''' Caption key for ExplainForm, "str20208".
    ''' </summary>
    Public Const IDS_DLG_TITLE As Short = &H4EF0s                     '20208

    Public Const IDS_COMMON_0101 As Short = &H4E85s                   '20101
    Public Const IDS_MENU_DLG_0002 As Short = &H4E88s                 '20104    'v1.8.0.0 Add
    Public Const IDS_COMMON_CDW1 As Short = &H4E89s                   '20105    'v1.8.0.0 Add
    Public Const IDS_COMMON_CDW2 As Short = &H4E8As                   '20106
    Public Const IDS_COMMON_CDW As Short = &H4E8Bs                    '20107

    Public Const IDS_CDW_TIL_DEVICENAME As Short = &H3E8s             '1000
    Public Const IDS_CDW_DLG_EXPLAIN As Short = &H2710s               '10000
    ''' <summary>
    ''' Text for ExplainForm's close button, set in FontSet_Proc as "str10001".
    ''' </summary>
    Public Const IDS_CDW_DLG_CLOSE As Short = &H2711s                 '10001
    ''' <summary>
    ''' These ids are Short, so any new id must stay at or below 32767. The highest here is 30009.
    ''' </summary>
    Public Const IDS_CDW_DLG_OPENDRAWER As Short = &H7530s            '30000
    Public Const IDS_CDW_DLG_OP As Short = &H7531s                    '30001
    Public Const IDS_CDW_DLG_STA As Short = &H7532s                   '30002

    Public Const IDS_CDW_DLG_02 As Short = &H7533s                    '30003
    Public Const IDS_CDW_DLG_03 As Short = &H7534s                    '30004

    ''' <summary>
    ''' Localized texts for the vendor extended codes. ConvertExplanationRes_CDW maps 201, 202 and
    ''' 210 to 30005, 30006 and 30007. The ids are contiguous, but the codes are not (210 follows
    ''' 202).
    ''' </summary>
    Public Const IDS_OPOS_CALTETIX_ECASH_OPEN As Short = &H7535s           '30005
    Public Const IDS_OPOS_CALTETIX_ECASH_SYSTEM As Short = &H7536s         '30006
    Public Const IDS_OPOS_CALTETIX_ECASH_ETC As Short = &H7537s            '30007

    Public Const IDS_CDW_DLG_01 As Short = &H7538s                    '30008
    Public Const IDS_CDW_DLG_04 As Short = &H7539s                    '30009

    Public Const IDS_CDW_DLG_UNUSED As Short = &H4EF2s                '20210

#End Region

#Region "  "

    ''' <summary>
    ''' Zero means success for both the Win32 registry calls and OPOS methods, and any nonzero value
    ''' is an error code.
    ''' </summary>
    Public Const ERROR_SUCCESS As Short = 0
    Public Const OPOS_SUCCESS As Short = 0

#End Region

#Region "  "

    ''' <summary>
    ''' Standard OPOS result codes, matched by ConvertErrorCode and ExplainForm.ConvertExplanation.
    ''' Renumbering one breaks its pairing with the matching IDS_OPOS_E_* id.
    ''' </summary>
    Public Const OPOS_E_CLOSED As Short = 101
    Public Const OPOS_E_CLAIMED As Short = 102
    Public Const OPOS_E_NOTCLAIMED As Short = 103
    Public Const OPOS_E_NOSERVICE As Short = 104
    Public Const OPOS_E_DISABLED As Short = 105
    Public Const OPOS_E_ILLEGAL As Short = 106
    Public Const OPOS_E_NOHARDWARE As Short = 107
    Public Const OPOS_E_OFFLINE As Short = 108
    Public Const OPOS_E_NOEXIST As Short = 109
    Public Const OPOS_E_EXISTS As Short = 110
    Public Const OPOS_E_FAILURE As Short = 111
    Public Const OPOS_E_TIMEOUT As Short = 112
    Public Const OPOS_E_BUSY As Short = 113
    Public Const OPOS_E_EXTENDED As Short = 114

    ''' <summary>
    ''' Extended codes are interpreted only when the main result is OPOS_E_EXTENDED (114), since
    ''' ExplainForm.ConvertExplanation passes them on only in that case.
    ''' </summary>
    Public Const OPOS_CALTETIX_ECASH_OPEN As Short = 201
    Public Const OPOS_CALTETIX_ECASH_SYSTEM As Short = 202
    Public Const OPOS_CALTETIX_ECASH_ETC As Short = 210

#End Region

#Region "OPOS Constants"

    'PowerNotify
    Public Const OPOS_PN_DISABLED As Short = 0
    Public Const OPOS_PN_ENABLED As Short = 1

    'PowerState
    Public Const OPOS_PS_UNKNOWN As Short = 2000
    ''' <summary>
    ''' Power-state codes start at 2000, so they cannot collide with the 101–114 result codes or the
    ''' 201–210 extended codes.
    ''' </summary>
    Public Const OPOS_PS_ONLINE As Short = 2001
    Public Const OPOS_PS_OFF As Short = 2002
    Public Const OPOS_PS_OFFLINE As Short = 2003
    Public Const OPOS_PS_OFF_OFFLINE As Short = 2004

#End Region

#Region "  "

    Public Const LOCALE_SENGCOUNTRY As Integer = 4098		'  country name, English
    Public Const LOCALE_SENGLANGUAGE As Integer = 4097		'  language name, English
    Public Const LOCALE_SNATIVELANGNAME As Integer = 4		'  native name of language
    Public Const LOCALE_SNATIVECTRYNAME As Integer = 8		'  native name of country
    ''' <summary>
    ''' Locale id for the current user's defaults, which GetInfo passes together with one of the
    ''' LOCALE_S* selectors above.
    ''' </summary>
    Public Const LOCALE_USER_DEFAULT As Integer = &H400

    ''' <summary>
    ''' &amp;H80000002 exceeds the positive Integer range, so it is stored as a negative Integer
    ''' with the same 32-bit pattern the registry API expects for this predefined key.
    ''' </summary>
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002

    ''' <summary>
    ''' Registry value types, as reported through RegQueryValueEx's lpType argument.
    ''' </summary>
    Public Const REG_SZ As Short = &H1s
    Public Const REG_BINARY As Short = &H3s
    Public Const REG_DWORD As Short = &H4s

    Public Const DEV_CDW As Short = 3

    '----- BMP ------
    Public Const SMALLSIZE As Short = 10					' 10x10
    Public Const MIDDLESIZE As Short = 12					' 12x12
    Public Const LARGESIZE As Short = 14					' 14x14

    ''' <summary>
    ''' GetLanguageInfo tests the UI language and the ANSI code page against these two.
    ''' </summary>
    Public Const LANG_JAPANESE As Integer = &H11
    ''' <summary>
    ''' Declared Short, while GetACP returns Integer. The comparison widens it, so 932 still
    ''' matches.
    ''' </summary>
    Public Const CP_SHIFT_JIS As Short = 932				' SHIFT-JIS

#End Region

End Module
