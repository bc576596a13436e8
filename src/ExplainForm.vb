' Dialog that shows a localized explanation of a stored OPOS result. A caller writes the codes
' through ErrorCode and ErrorCodeEx, which store them in Common's shared fields. On Load the form
' picks a Japanese or a Western font according to GetLanguageInfo, sets its caption and button
' text from resources, then fills Static2 from those fields. The text is read only at Load, so
' codes written after the form has loaded do not change it.
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class ExplainForm
    '========================================================================
    '	CDW Explanation Display
    '========================================================================

    Private Sub ExplainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Initialize
        Common.JpFlag = False

        'v1.12.1.0 
        '30232
        GetLanguageInfo()

        ' JpFlag is set by the GetLanguageInfo call just above. Both branches set the face name
        ' and GDI character set for the form, Static2 and btnOK, using charset 128 with the
        ' Japanese face and 0 otherwise.
        If (JpFlag = True) Then
            'Create Form
            Me.Font = VB6.FontChangeName(Me.Font, "ＭＳ Ｐゴシック")
            Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
            Static2.Font = VB6.FontChangeName(Static2.Font, "ＭＳ Ｐゴシック")
            Static2.Font = VB6.FontChangeGdiCharSet(Static2.Font, 128)
            btnOK.Font = VB6.FontChangeName(btnOK.Font, "ＭＳ Ｐゴシック")
            btnOK.Font = VB6.FontChangeGdiCharSet(btnOK.Font, 128)

        Else
            'Create Form
            Me.Font = VB6.FontChangeName(Me.Font, "MS Sans Serif")
            Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 0)
            Static2.Font = VB6.FontChangeName(Static2.Font, "MS Sans Serif")
            Static2.Font = VB6.FontChangeGdiCharSet(Static2.Font, 0)
            btnOK.Font = VB6.FontChangeName(btnOK.Font, "MS Sans Serif")
            btnOK.Font = VB6.FontChangeGdiCharSet(btnOK.Font, 0)
        End If
        '/30232

        Me.Text = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_DLG_TITLE)

        ' FontSet_Proc changes only the size, so it runs after the face and charset are chosen and
        ' keeps both.
        FontSet_Proc()

        ExplanSet_Proc()

    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click

        ' Closing only dismisses the dialog; the error codes stored in Common stay as they were.
        Close()

    End Sub

    Private Sub FontSet_Proc()

        ' Size 12 is applied to Static2 and btnOK only, so the form's own font keeps its designer
        ' size.
        Static2.Font = VB6.FontChangeSize(Static2.Font, 12)
        btnOK.Font = VB6.FontChangeSize(btnOK.Font, 12)

        btnOK.Text = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_CDW_DLG_CLOSE)

    End Sub

    Private Sub ExplanSet_Proc()

        Static2.Text = ConvertExplanation(Common.m_lErrorSave, Common.m_lErrorExtSave)

    End Sub

    ''' <summary>
    ''' Codes 101–113 map directly to message ids 20001–20013, so 111 looks up "str20011". For 114
    ''' the text depends on the extended code instead, so 114 with 201 gives "str30005". Unknown
    ''' codes, including success (0), give the unlocalized "Other".
    ''' </summary>
    Private Function ConvertExplanation(ByRef lError As Integer, ByRef lErrorExt As Integer) As String
        Dim rtn As String

        Select Case lError
            Case Const_Renamed.OPOS_E_CLOSED
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_CLOSED)
            Case Const_Renamed.OPOS_E_CLAIMED
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_CLAIMED)
            Case Const_Renamed.OPOS_E_NOTCLAIMED
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_NOTCLAIMED)
            Case Const_Renamed.OPOS_E_NOSERVICE
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_NOSERVICE)
            Case Const_Renamed.OPOS_E_DISABLED
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_DISABLED)
            Case Const_Renamed.OPOS_E_ILLEGAL
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_ILLEGAL)
            Case Const_Renamed.OPOS_E_NOHARDWARE
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_NOHARDWARE)
            Case Const_Renamed.OPOS_E_OFFLINE
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_OFFLINE)
            Case Const_Renamed.OPOS_E_NOEXIST
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_NOEXIST)
            Case Const_Renamed.OPOS_E_EXISTS
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_EXISTS)
            Case Const_Renamed.OPOS_E_FAILURE
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_FAILURE)
            Case Const_Renamed.OPOS_E_TIMEOUT
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_TIMEOUT)
            Case Const_Renamed.OPOS_E_BUSY
                rtn = My.Resources.ResourceManager.GetString("str" & Const_Renamed.IDS_OPOS_E_BUSY)
            Case Const_Renamed.OPOS_E_EXTENDED
                rtn = ConvertExplanationRes_CDW(lErrorExt)
            Case Else
                rtn = "Other"
        End Select
        ConvertExplanation = rtn

    End Function

    '*********************************************************
    ' :Function GetLocaleInfo
    ' :kernel32.dll	GetLocaleInfoA()
    ' :VB6.0
    '*********************************************************

    Function GetInfo(ByVal lInfo As Integer) As String

        Dim sReturn As String
        Dim sTmp As String
        Dim lLength As Integer

        'Buffer 256 characters
        sReturn = New String(Chr(0), 256)

        'Call GetInfoFromWindows 's Regional Settings user defined information
        lLength = GetLocaleInfo(LOCALE_USER_DEFAULT, lInfo, sReturn, Len(sReturn))
        ' The returned count includes the terminating null, so one character fewer is kept: a
        ' 5-letter name returns 6 and keeps 5. A zero return means failure and yields an empty
        ' string.
        If lLength > 0 Then
            sTmp = Strings.Left(sReturn, lLength - 1)
        Else
            sTmp = ""
        End If

        GetInfo = sTmp

    End Function
    '***
    Public WriteOnly Property ErrorCode() As Object

        Set(ByVal Value As Object)
            ' Value is an Object and is converted to Integer on assignment, so a value that cannot
            ' be converted raises an exception here. Set it before the form loads, because
            ' ExplanSet_Proc reads it only then.
            Common.m_lErrorSave = Value
        End Set

    End Property
    '***
    Public WriteOnly Property ErrorCodeEx() As Object

        Set(ByVal Value As Object)
            ' Matters only when ErrorCode is OPOS_E_EXTENDED (114); for every other code
            ' ConvertExplanation ignores it.
            Common.m_lErrorExtSave = Value
        End Set

    End Property
End Class
