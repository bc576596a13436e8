' Drives a form that tests two OPOS cash drawers side by side, each through its own control (CDW1,
' CDW2), group box and message labels. On load it sets fonts and captions, stops if another copy
' with the same caption is already running, and then opens, power-notifies and enables each drawer
' in turn. A drawer whose start fails keeps its method controls hidden. Most procedures take a
' drawer number (CDW1_NO or CDW2_NO) and route to per-drawer twins that touch only that drawer's
' controls. Errors are shown in the RetValue labels and saved for the Explain buttons, and the
' open or closed state is redrawn at start and on each status update event.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Friend Class CDWForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' When FormInit_Proc returns False, both start procedures are skipped, so neither drawer is
	''' opened and its method controls stay hidden. The two drawers start one after the other, and a
	''' failure in the first does not stop the second.
	''' </summary>
	Private Sub CDWForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim ret As Boolean

		' フォーム初期設定部分

		ret = FormInit_Proc()
		If ret = False Then
			' 初期設定エラー時
			Exit Sub
		End If

		' デバイスオープンからENABLE状態にするまでの処理
		CDW1_StartProc()
		CDW2_StartProc()
	End Sub

	''' <summary>
	''' Open_Proc must succeed before anything is shown. On failure it has already written the error
	''' to the message area, so this procedure just returns and leaves the button and labels hidden.
	''' The first DrawerOpened read fills DwState, so it is not blank while waiting for the first
	''' status event.
	''' </summary>
	Private Sub CDW1_StartProc()
		Dim rc As Boolean

		' デバイスオープンからENABLE状態にするまでの処理
		rc = Open_Proc(CDW1_NO)
		If rc = False Then
			Exit Sub
		End If

		' Clears any earlier message text and disables Explain before the method controls appear.
		CDW1_MsgAreaInit_Proc()

		' プロパティ代表例
		' PowerNotify
		' PowerState
		' DeviceEnabled
		' State
		' CapXxxx等

		' メソッドテスト用コントロールを画面に表示
		CDW1static1.Visible = True
		CDW1btnOpenDrawer.Visible = True

		' コントロールに値設定
		CDW1static1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_OP)
		' Resource keys are built from the ids, so IDS_CDW_DLG_OPENDRAWER (30000) looks up "str30000".
		CDW1btnOpenDrawer.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_OPENDRAWER)

		' CapStatus 判定
		rc = CDW1.CapStatus
		If rc = True Then
			'CapStatus をサポートしている場合
			CDW1static2.Visible = True
			CDW1static2.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_STA)
			' DwState becomes visible only in this branch, so without CapStatus the drawer state
			' is never displayed.
			CDW1DwState.Visible = True

			'DrawerOpend プロパティ取得
			rc = CDW1.DrawerOpened

			'OpenStatus 表示
			'OPOS_TRUE（TRUE）：開放状態, OPOS_FALSE（FALSE）：閉鎖状態
			OpenStatusDisplay_Proc(If(rc, 1, 0), CDW1_NO)
		End If

	End Sub
	''' <summary>
	''' Same sequence as CDW1_StartProc for the second drawer, using CDW2 and its controls.
	''' </summary>
	Private Sub CDW2_StartProc()
		Dim rc As Boolean

		' デバイスオープンからENABLE状態にするまでの処理
		rc = Open_Proc(CDW2_NO)
		If rc = False Then
			Exit Sub
		End If

		CDW2_MsgAreaInit_Proc()

		' プロパティ代表例
		' PowerNotify
		' PowerState
		' DeviceEnabled
		' State
		' CapXxxx等

		' メソッドテスト用コントロールを画面に表示
		CDW2static1.Visible = True
		CDW2btnOpenDrawer.Visible = True

		' コントロールに値設定
		CDW2static1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_OP)
		CDW2btnOpenDrawer.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_OPENDRAWER)

		' CapStatus 判定
		rc = CDW2.CapStatus
		If rc = True Then
			'CapStatus をサポートしている場合

			CDW2static2.Visible = True
			CDW2static2.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_STA)

			'CDWState 表示
			CDW2DwState.Visible = True
			'DrawerOpend プロパティ取得
			rc = CDW2.DrawerOpened

			'OpenStatus 表示
			'OPOS_TRUE（TRUE）：開放状態, OPOS_FALSE（FALSE）：閉鎖状態
			OpenStatusDisplay_Proc(If(rc, 1, 0), CDW2_NO)
		End If
	End Sub

	''' <summary>
	''' Runs the start sequence Open, PowerNotify, DeviceEnabled and returns True only when all
	''' three succeed. The two property steps are checked through ResultCode because setting a
	''' property returns no code. When either fails, the device is closed again so it is not left
	''' open but unusable. An unknown CdwNo exits with the function's default False and shows no
	''' error. Example: Open succeeds but enabling fails, so RetValue1 shows the IDS_COMMON_0205
	''' text, Close is called, and the caller leaves that drawer's controls hidden.
	''' </summary>
	Private Function Open_Proc(ByVal CdwNo As Integer) As Boolean
		Dim rc As Integer
		Dim RetValue1Msg As String
		Dim CDW As AxOposCashDrawer_CCO.AxOPOSCashDrawer
		Dim LogicalName As String
		Dim bOpenMethod As Boolean

		If CdwNo = CDW1_NO Then
			CDW = CDW1
			LogicalName = DeviceName1
		ElseIf CdwNo = CDW2_NO Then
			CDW = CDW2
			LogicalName = DeviceName2
		Else
			Exit Function
		End If

		rc = CDW.Open(LogicalName)
		' bOpenMethod is True only on this path, and no Close is issued because the open itself
		' did not succeed.
		If rc <> OPOS_SUCCESS Then
			RetValue1Msg = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0204)
			bOpenMethod = True
			DisplayError_Proc(rc, RetValue1Msg, CdwNo, bOpenMethod)
			Open_Proc = False
			Exit Function
		End If

		'ENABLED にされるまで処理待ちに入る。
		CDW.PowerNotify = OPOS_PN_ENABLED

		' ResultCode now reflects the PowerNotify set just above. That set is made while the
		' device is still disabled, because OPOS accepts a change to PowerNotify only before
		' DeviceEnabled is True.
		rc = CDW.ResultCode
		If rc <> OPOS_SUCCESS Then
			RetValue1Msg = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0207)
			bOpenMethod = False

			DisplayError_Proc(rc, RetValue1Msg, CdwNo, bOpenMethod)
			' This Close releases the device opened above, and its result is not checked.
			rc = CDW.Close()
			Open_Proc = False
			Exit Function
		End If

		' デバイスのデーターイベント・エラーイベントが
		' 正常に使用可能になる。
		CDW.DeviceEnabled = True

		' ResultCode now reflects the DeviceEnabled set.
		rc = CDW.ResultCode
		If rc <> OPOS_SUCCESS Then
			RetValue1Msg = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0205)
			bOpenMethod = False

			DisplayError_Proc(rc, RetValue1Msg, CdwNo, bOpenMethod)
			rc = CDW.Close()
			Open_Proc = False
			Exit Function
		End If

		Open_Proc = True
	End Function

	''' <summary>
	''' Status events from both drawers funnel into StsUpEventProc. The event arguments are not
	''' used, and the drawer state is read back from the control's properties instead.
	''' </summary>
	Private Sub CDW1_StatusUpdateEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxOposCashDrawer_CCO._IOPOSCashDrawerEvents_StatusUpdateEventEvent) Handles CDW1.StatusUpdateEvent

		StsUpEventProc(CDW1_NO)

	End Sub

	Private Sub CDW2_StatusUpdateEvent(ByVal sender As System.Object, ByVal e As AxOposCashDrawer_CCO._IOPOSCashDrawerEvents_StatusUpdateEventEvent) Handles CDW2.StatusUpdateEvent

		StsUpEventProc(CDW2_NO)

	End Sub

	''' <summary>
	''' Resets the drawer's message area and then redraws its state from properties, and nothing
	''' past the reset happens when CapStatus is False. Every case other than offline reads
	''' DrawerOpened and maps it to 1 (open) or 0 (closed) for OpenStatusDisplay_Proc. Example: a
	''' drawer closing while online gives DrawerOpened False and lStatus 0, and DwState shows the
	''' IDS_CDW_DLG_03 text.
	''' </summary>
	Private Sub StsUpEventProc(ByVal CdwNo As Integer)

		Dim rc As Boolean
		Dim lStatus As Integer
		Dim lPowerState As Integer

		Dim CDW As AxOposCashDrawer_CCO.AxOPOSCashDrawer

		If CdwNo = CDW1_NO Then
			CDW = CDW1
			CDW1_MsgAreaInit_Proc()
		ElseIf CdwNo = CDW2_NO Then
			CDW = CDW2
			CDW2_MsgAreaInit_Proc()
		Else
			Exit Sub
		End If

		rc = CDW.CapStatus
		If rc = True Then

			' OPOS_PN_ENABLED means power notification is enabled, so PowerState is meaningful only
			' in this branch.
			Select Case CDW.PowerNotify
				Case OPOS_PN_ENABLED
					lPowerState = CDW.PowerState
					' OPOS_PS_OFF_OFFLINE means off or offline. Then the offline message is shown
					' instead of the drawer state, which cannot be read from the device.
					If lPowerState = OPOS_PS_OFF_OFFLINE Then
						OpenStatusDisplay_Proc(OPOS_PS_OFF_OFFLINE, CdwNo)
					Else
						rc = CDW.DrawerOpened
						If rc = True Then
							lStatus = 1
						Else
							lStatus = 0
						End If
						OpenStatusDisplay_Proc(lStatus, CdwNo)
					End If
				' Without power notification, PowerState is not consulted and DrawerOpened is read
				' directly.
				Case Else
					rc = CDW.DrawerOpened
					If rc = True Then
						lStatus = 1
					Else
						lStatus = 0
					End If
					OpenStatusDisplay_Proc(lStatus, CdwNo)
			End Select
		End If

	End Sub

	''' <summary>
	''' The status codes are 1 for open, 0 for closed and OPOS_PS_OFF_OFFLINE for off or offline.
	''' Any other value changes nothing on screen.
	''' </summary>
	Private Sub OpenStatusDisplay_Proc(ByRef lStatus As Integer, ByVal CdwNo As Integer)

		' An unknown drawer number matches neither branch, and nothing is redrawn.
		If CdwNo = CDW1_NO Then
			OpenStatusDisplayProc_CDW1(lStatus)
		ElseIf CdwNo = CDW2_NO Then
			OpenStatusDisplayProc_CDW2(lStatus)
		End If

	End Sub

	''' <summary>
	''' The three checks are separate If blocks, so a value equal to none of them leaves every
	''' control as it is. The open and closed cases both reset the label color and text and differ
	''' only in the DwState text. The offline case recolors both labels but rewrites only RetValue1,
	''' so DwState keeps its previous text.
	''' </summary>
	Private Sub OpenStatusDisplayProc_CDW1(ByRef lStatus As Integer)

		If lStatus = 1 Then
			' FromOle(0) is the normal text color. FromOle(255) below is the same error color that
			' DisplayError_CDW1 uses.
			CDW1RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
			CDW1RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

			CDW1RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
			CDW1RetValue2.Text = ""

			CDW1DwState.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_02)
		End If

		If lStatus = 0 Then

			CDW1RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
			CDW1RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

			CDW1RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
			CDW1RetValue2.Text = ""

			CDW1DwState.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_03)
		End If

		If lStatus = OPOS_PS_OFF_OFFLINE Then
			CDW1RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
			CDW1RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(255)

			CDW1RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_04)

		End If

	End Sub

	''' <summary>
	''' Mirror of OpenStatusDisplayProc_CDW1 for the second drawer's labels.
	''' </summary>
	Private Sub OpenStatusDisplayProc_CDW2(ByRef lStatus As Integer)

		If lStatus = 1 Then
			CDW2RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
			CDW2RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

			CDW2RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
			CDW2RetValue2.Text = ""

			CDW2DwState.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_02)
		End If

		If lStatus = 0 Then
			CDW2RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(0)
			CDW2RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(0)

			CDW2RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
			CDW2RetValue2.Text = ""

			CDW2DwState.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_03)
		End If

		If lStatus = OPOS_PS_OFF_OFFLINE Then
			CDW2RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
			CDW2RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(255)

			CDW2RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_04)

		End If

	End Sub

	''' <summary>
	''' The message area is reset first, so a success leaves the idle text and a disabled Explain
	''' button. Only a return other than OPOS_SUCCESS writes an error. DwState is not redrawn here;
	''' after start it changes only through StsUpEventProc.
	''' </summary>
	Private Sub OpenDrawer_Proc(ByVal CdwNo As Integer)

		Dim RetValue1Msg As String
		Dim lError As Integer
		Dim bOpenMethod As Boolean
		Dim CDW As AxOposCashDrawer_CCO.AxOPOSCashDrawer

		' メソッド呼び出し
		If CdwNo = CDW1_NO Then
			CDW = CDW1
			CDW1_MsgAreaInit_Proc()
		ElseIf CdwNo = CDW2_NO Then
			CDW = CDW2
			CDW2_MsgAreaInit_Proc()
		Else
			Exit Sub
		End If

		lError = CDW.OpenDrawer()
		If lError <> OPOS_SUCCESS Then
			RetValue1Msg = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_01)
			bOpenMethod = False
			DisplayError_Proc(lError, RetValue1Msg, CdwNo, bOpenMethod)
			Exit Sub
		End If
	End Sub
	''' <summary>
	''' Each button passes its own drawer number, and OpenDrawer_Proc picks the control and labels
	''' from it.
	''' </summary>
	Private Sub CDW1_btnOpenDrawer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CDW1btnOpenDrawer.Click

		OpenDrawer_Proc(CDW1_NO)

	End Sub

	Private Sub CDW2_btnOpenDrawer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CDW2btnOpenDrawer.Click

		OpenDrawer_Proc(CDW2_NO)

	End Sub

	''' <summary>
	''' Each drawer is disabled before it is closed. Neither call's result is checked, so the second
	''' drawer is still released after anything the first returns.
	''' </summary>
	Private Sub CDWForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		'デバイスからの全てのイベントに一切応答されなくなる。
		CDW1.DeviceEnabled = False

		' デバイスとの関連付けを解除する、デバイスをクローズする
		' デバイスクレードルのLEDは消えることはありません
		CDW1.Close()

		' デバイスからの全てのイベントに一切応答されなくなる。
		CDW2.DeviceEnabled = False

		' デバイスとの関連付けを解除する、デバイスをクローズする
		' デバイスクレードルのLEDは消えることはありません
		CDW2.Close()

	End Sub

	''' <summary>
	''' Reads a locale value for the user default locale (LOCALE_USER_DEFAULT).
	''' </summary>
	Public Function GetInfo(ByVal lInfo As Integer) As String
		Dim L As String
		Dim lLength As Integer
		Dim Ret As String

		' GetLocaleInfo writes into a 256-character buffer of nulls and returns the count written,
		' including the closing null, which is why one is subtracted. Example: a return of 4 for a
		' three-letter value keeps Left(Ret, 3). A return of 0 means the call failed, and the
		' result is an empty string.
		Ret = New String(Chr(0), 256)
		lLength = GetLocaleInfo(LOCALE_USER_DEFAULT, lInfo, Ret, Len(Ret)) 'Get Language information
		If lLength > 0 Then
			L = Strings.Left(Ret, lLength - 1)
		Else
			L = ""
		End If

		GetInfo = L
	End Function


	''' <summary>
	''' Sets sizes only: 12 for the state and static labels and the Close and OpenDrawer buttons,
	''' and 10 for the groups, message labels and Explain buttons. It runs after Init_Proc. Each
	''' VB6.FontChangeSize builds on the control's current font, so the face and charset chosen
	''' there are kept.
	''' </summary>
	Private Sub FontSet_Proc()

		' All Control
		CDW1Group.Font = VB6.FontChangeSize(CDW1Group.Font, 10)
		CDW1RetValue1.Font = VB6.FontChangeSize(CDW1RetValue1.Font, 10)
		CDW1RetValue2.Font = VB6.FontChangeSize(CDW1RetValue2.Font, 10)
		CDW1DwState.Font = VB6.FontChangeSize(CDW1DwState.Font, 12)
		CDW1static1.Font = VB6.FontChangeSize(CDW1static1.Font, 12)
		CDW1static2.Font = VB6.FontChangeSize(CDW1static2.Font, 12)

		CDW2Group.Font = VB6.FontChangeSize(CDW2Group.Font, 10)
		CDW2RetValue1.Font = VB6.FontChangeSize(CDW2RetValue1.Font, 10)
		CDW2RetValue2.Font = VB6.FontChangeSize(CDW2RetValue2.Font, 10)
		CDW2DwState.Font = VB6.FontChangeSize(CDW2DwState.Font, 12)
		CDW2static1.Font = VB6.FontChangeSize(CDW2static1.Font, 12)
		CDW2static2.Font = VB6.FontChangeSize(CDW2static2.Font, 12)

		btnClose.Font = VB6.FontChangeSize(btnClose.Font, 12)

		' Group-1
		CDW1btnOpenDrawer.Font = VB6.FontChangeSize(CDW1btnOpenDrawer.Font, 12)
		CDW1btnExplain.Font = VB6.FontChangeSize(CDW1btnExplain.Font, 10)

		CDW2btnOpenDrawer.Font = VB6.FontChangeSize(CDW2btnOpenDrawer.Font, 12)
		CDW2btnExplain.Font = VB6.FontChangeSize(CDW2btnExplain.Font, 10)
	End Sub


	''' <summary>
	''' Me.Close leads to CDWForm_FormClosed, where both drawers are disabled and closed.
	''' </summary>
	Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click

		Me.Close()

	End Sub


	''' <summary>
	''' Shows, in a modal ExplainForm, the code and extended code saved by the last
	''' DisplayError_CDW1 call. The button is enabled only by an error display and disabled again by
	''' CDW1_MsgAreaInit_Proc.
	''' </summary>
	Private Sub CDW1_btnExplain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CDW1btnExplain.Click
		Dim ExplainForm As New ExplainForm

		ExplainForm.ErrorCode = m_lErrorSave1
		ExplainForm.ErrorCodeEx = m_lErrorExtSave1
		VB6.ShowForm(ExplainForm, 1, Nothing)
	End Sub

	''' <summary>
	''' Same as the first Explain button, using the codes saved by DisplayError_CDW2.
	''' </summary>
	Private Sub CDW2_btnExplain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CDW2btnExplain.Click
		Dim ExplainForm As New ExplainForm

		ExplainForm.ErrorCode = m_lErrorSave2
		ExplainForm.ErrorCodeEx = m_lErrorExtSave2
		VB6.ShowForm(ExplainForm, 1, Nothing)
	End Sub

	''' <summary>
	''' Puts the first drawer's message area back to the idle text and disables Explain. It runs
	''' before each start, status refresh and OpenDrawer call, so old error text does not linger.
	''' </summary>
	Private Sub CDW1_MsgAreaInit_Proc()
		CDW1btnExplain.Enabled = False
		CDW1RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
		CDW1RetValue2.Text = ""

	End Sub

	Private Sub CDW2_MsgAreaInit_Proc()
		CDW2btnExplain.Enabled = False
		CDW2RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0201)
		CDW2RetValue2.Text = ""

	End Sub

	''' <summary>
	''' Routes to the drawer's error display. An unknown drawer number shows nothing and saves
	''' nothing.
	''' </summary>
	Private Sub DisplayError_Proc(ByRef lError As Integer, ByRef RetValue1Msg As String, ByVal CdwNo As Integer, Optional ByRef bOpenMethod As Boolean = False)

		If CdwNo = CDW1_NO Then
			DisplayError_CDW1(lError, RetValue1Msg, bOpenMethod)
		ElseIf CdwNo = CDW2_NO Then
			DisplayError_CDW2(lError, RetValue1Msg, bOpenMethod)
		End If

	End Sub

	''' <summary>
	''' Fills both labels in the error color, enables Explain and saves the codes it will show.
	''' ResultCodeExtended is read from CDW1 itself, so this must run right after the failing call,
	''' before another call on the same control replaces that value.
	''' </summary>
	Private Sub DisplayError_CDW1(ByRef lError As Integer, ByRef RetValue1Msg As String, Optional ByRef bOpenMethod As Boolean = False)
		Dim RetValue2Msg As String
		Dim RetValue2MsgEx As String
		Dim lErrorEx As Integer

		' 表示されている値の内容を変更する
		CDW1RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
		CDW1RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(255)

		' RetValue1 gets the caller's message naming the step that failed, and RetValue2 gets the
		' code text built below.
		CDW1RetValue1.Text = RetValue1Msg

		CDW1btnExplain.Enabled = True

		'retvalue2に表示するエラーメッセージを取得
		RetValue2MsgEx = Common.ConvertErrorCode(lError)

		' ResultCodeExtendedが設定されている場合
		If (lError = OPOS_E_EXTENDED) Then

			' ResultCodeExtended取得
			lErrorEx = CDW1.ResultCodeExtended

			' ResultCodeExtendedからのメッセージ表示
			RetValue2MsgEx = RetValue2MsgEx & "(" & ConvertExplanation_CDW(lErrorEx) & ")"
		End If

		' RetValue2Msgに"リターンコード:"をセット
		RetValue2Msg = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0101)
		' The result is the text of str20101, then the return code text, then the extended text
		' in parentheses when the code is OPOS_E_EXTENDED.
		RetValue2Msg = RetValue2Msg & RetValue2MsgEx

		CDW1RetValue2.Text = RetValue2Msg

		' エラーコードの保存
		m_lErrorSave1 = lError
		' lErrorEx stays 0 unless the code was OPOS_E_EXTENDED, so the saved extended code is 0 for
		' all other errors.
		m_lErrorExtSave1 = lErrorEx

	End Sub

	''' <summary>
	''' Mirror of DisplayError_CDW1 for the second drawer. Here ResultCodeExtended is read from
	''' CDW2, and the codes are saved in m_lErrorSave2 and m_lErrorExtSave2.
	''' </summary>
	Private Sub DisplayError_CDW2(ByRef lError As Integer, ByRef RetValue1Msg As String, Optional ByRef bOpenMethod As Boolean = False)
		Dim RetValue2Msg As String
		Dim RetValue2MsgEx As String
		Dim lErrorEx As Integer

		' 表示されている値の内容を変更する
		CDW2RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
		CDW2RetValue2.ForeColor = System.Drawing.ColorTranslator.FromOle(255)

		CDW2RetValue1.Text = RetValue1Msg

		CDW2btnExplain.Enabled = True

		'retvalue2に表示するエラーメッセージを取得
		RetValue2MsgEx = Common.ConvertErrorCode(lError)

		' ResultCodeExtendedが設定されている場合
		If (lError = OPOS_E_EXTENDED) Then

			' ResultCodeExtended取得
			lErrorEx = CDW2.ResultCodeExtended

			' ResultCodeExtendedからのメッセージ表示
			RetValue2MsgEx = RetValue2MsgEx & "(" & ConvertExplanation_CDW(lErrorEx) & ")"
		End If

		' RetValue2Msgに"リターンコード:"をセット
		RetValue2Msg = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_0101)
		RetValue2Msg = RetValue2Msg & RetValue2MsgEx

		CDW2RetValue2.Text = RetValue2Msg

		' エラーコードの保存
		m_lErrorSave2 = lError
		m_lErrorExtSave2 = lErrorEx

	End Sub

	''' <summary>
	''' Returns the drawer device resource text whatever lDeviceType is. With On Error Resume Next,
	''' an error in the lookup leaves the function's default value instead of raising.
	''' </summary>
	Private Function DeviceNameGet_Proc(ByRef lDeviceType As Integer) As String
		On Error Resume Next

		DeviceNameGet_Proc = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_CDW)
	End Function

	''' <summary>
	''' FormInit_Proc uses this text both as the window caption and to find a copy that is already
	''' running, so both uses share one string.
	''' </summary>
	Private Function CaptionSet_Proc(ByRef lDEV As Integer) As String
		' CAPTION見出しを設定する（JPOSテスト・デバッグツール部分）
		On Error Resume Next

		CaptionSet_Proc = My.Resources.ResourceManager.GetString("str" & IDS_MENU_DLG_0002)
	End Function
	'
	'------------------------------------------------------------------------------------------------------------------
	Private Sub Init_Proc()

		' Both flags are cleared before GetLanguageInfo, so any value either holds afterwards
		' comes from that call. DeviceUnusedFlag is what FormInit_Proc checks later.
		JpFlag = False
		DeviceUnusedFlag = False

		Call GetLanguageInfo()

		' The Japanese branch gives the form and every control the Japanese face with GDI charset
		' 128, and any other language uses MS Sans Serif with charset 0. Each control is listed by
		' hand in both branches, so a control missing from a branch keeps its designer font.
		If JpFlag = True Then ' 日本語

			Me.Font = VB6.FontChangeName(Me.Font, "ＭＳ Ｐゴシック")
			Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

			CDW1Group.Font = VB6.FontChangeName(CDW1Group.Font, "ＭＳ Ｐゴシック")
			CDW1Group.Font = VB6.FontChangeGdiCharSet(CDW1Group.Font, 128)
			CDW1RetValue1.Font = VB6.FontChangeName(CDW1RetValue1.Font, "ＭＳ Ｐゴシック")
			CDW1RetValue1.Font = VB6.FontChangeGdiCharSet(CDW1RetValue1.Font, 128)
			CDW1RetValue2.Font = VB6.FontChangeName(CDW1RetValue2.Font, "ＭＳ Ｐゴシック")
			CDW1RetValue2.Font = VB6.FontChangeGdiCharSet(CDW1RetValue2.Font, 128)
			CDW1btnExplain.Font = VB6.FontChangeName(CDW1btnExplain.Font, "ＭＳ Ｐゴシック")
			CDW1btnExplain.Font = VB6.FontChangeGdiCharSet(CDW1btnExplain.Font, 128)
			CDW1static1.Font = VB6.FontChangeName(CDW1static1.Font, "ＭＳ Ｐゴシック")
			CDW1static1.Font = VB6.FontChangeGdiCharSet(CDW1static1.Font, 128)
			CDW1static2.Font = VB6.FontChangeName(CDW1static2.Font, "ＭＳ Ｐゴシック")
			CDW1static2.Font = VB6.FontChangeGdiCharSet(CDW1static2.Font, 128)
			CDW1DwState.Font = VB6.FontChangeName(CDW1DwState.Font, "ＭＳ Ｐゴシック")
			CDW1DwState.Font = VB6.FontChangeGdiCharSet(CDW1DwState.Font, 128)
			CDW1btnOpenDrawer.Font = VB6.FontChangeName(CDW1btnOpenDrawer.Font, "ＭＳ Ｐゴシック")
			CDW1btnOpenDrawer.Font = VB6.FontChangeGdiCharSet(CDW1btnOpenDrawer.Font, 128)

			CDW2Group.Font = VB6.FontChangeName(CDW2Group.Font, "ＭＳ Ｐゴシック")
			CDW2Group.Font = VB6.FontChangeGdiCharSet(CDW2Group.Font, 128)
			CDW2RetValue1.Font = VB6.FontChangeName(CDW2RetValue1.Font, "ＭＳ Ｐゴシック")
			CDW2RetValue1.Font = VB6.FontChangeGdiCharSet(CDW2RetValue1.Font, 128)
			CDW2RetValue2.Font = VB6.FontChangeName(CDW2RetValue2.Font, "ＭＳ Ｐゴシック")
			CDW2RetValue2.Font = VB6.FontChangeGdiCharSet(CDW2RetValue2.Font, 128)
			CDW2btnExplain.Font = VB6.FontChangeName(CDW2btnExplain.Font, "ＭＳ Ｐゴシック")
			CDW2btnExplain.Font = VB6.FontChangeGdiCharSet(CDW2btnExplain.Font, 128)
			CDW2static1.Font = VB6.FontChangeName(CDW2static1.Font, "ＭＳ Ｐゴシック")
			CDW2static1.Font = VB6.FontChangeGdiCharSet(CDW2static1.Font, 128)
			CDW2static2.Font = VB6.FontChangeName(CDW2static2.Font, "ＭＳ Ｐゴシック")
			CDW2static2.Font = VB6.FontChangeGdiCharSet(CDW2static2.Font, 128)
			CDW2DwState.Font = VB6.FontChangeName(CDW2DwState.Font, "ＭＳ Ｐゴシック")
			CDW2DwState.Font = VB6.FontChangeGdiCharSet(CDW2DwState.Font, 128)
			CDW2btnOpenDrawer.Font = VB6.FontChangeName(CDW2btnOpenDrawer.Font, "ＭＳ Ｐゴシック")
			CDW2btnOpenDrawer.Font = VB6.FontChangeGdiCharSet(CDW2btnOpenDrawer.Font, 128)

			btnClose.Font = VB6.FontChangeName(btnClose.Font, "ＭＳ Ｐゴシック")
			btnClose.Font = VB6.FontChangeGdiCharSet(btnClose.Font, 128)
		Else ' 英語・その他

			Me.Font = VB6.FontChangeName(Me.Font, "MS Sans Serif")
			Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 0)

			CDW1Group.Font = VB6.FontChangeName(CDW1Group.Font, "MS Sans Serif")
			CDW1Group.Font = VB6.FontChangeGdiCharSet(CDW1Group.Font, 0)
			CDW1RetValue1.Font = VB6.FontChangeName(CDW1RetValue1.Font, "MS Sans Serif")
			CDW1RetValue1.Font = VB6.FontChangeGdiCharSet(CDW1RetValue1.Font, 0)
			CDW1RetValue2.Font = VB6.FontChangeName(CDW1RetValue2.Font, "MS Sans Serif")
			CDW1RetValue2.Font = VB6.FontChangeGdiCharSet(CDW1RetValue2.Font, 0)
			CDW1btnExplain.Font = VB6.FontChangeName(CDW1btnExplain.Font, "MS Sans Serif")
			CDW1btnExplain.Font = VB6.FontChangeGdiCharSet(CDW1btnExplain.Font, 0)
			CDW1static1.Font = VB6.FontChangeName(CDW1static1.Font, "MS Sans Serif")
			CDW1static1.Font = VB6.FontChangeGdiCharSet(CDW1static1.Font, 0)
			CDW1static2.Font = VB6.FontChangeName(CDW1static2.Font, "MS Sans Serif")
			CDW1static2.Font = VB6.FontChangeGdiCharSet(CDW1static2.Font, 0)
			CDW1DwState.Font = VB6.FontChangeName(CDW1DwState.Font, "MS Sans Serif")
			CDW1DwState.Font = VB6.FontChangeGdiCharSet(CDW1DwState.Font, 0)
			CDW1btnOpenDrawer.Font = VB6.FontChangeName(CDW1btnOpenDrawer.Font, "MS Sans Serif")
			CDW1btnOpenDrawer.Font = VB6.FontChangeGdiCharSet(CDW1btnOpenDrawer.Font, 0)

			CDW2Group.Font = VB6.FontChangeName(CDW2Group.Font, "MS Sans Serif")
			CDW2Group.Font = VB6.FontChangeGdiCharSet(CDW2Group.Font, 0)
			CDW2RetValue1.Font = VB6.FontChangeName(CDW2RetValue1.Font, "MS Sans Serif")
			CDW2RetValue1.Font = VB6.FontChangeGdiCharSet(CDW2RetValue1.Font, 0)
			CDW2RetValue2.Font = VB6.FontChangeName(CDW2RetValue2.Font, "MS Sans Serif")
			CDW2RetValue2.Font = VB6.FontChangeGdiCharSet(CDW2RetValue2.Font, 0)
			CDW2btnExplain.Font = VB6.FontChangeName(CDW2btnExplain.Font, "MS Sans Serif")
			CDW2btnExplain.Font = VB6.FontChangeGdiCharSet(CDW2btnExplain.Font, 0)
			CDW2static1.Font = VB6.FontChangeName(CDW2static1.Font, "MS Sans Serif")
			CDW2static1.Font = VB6.FontChangeGdiCharSet(CDW2static1.Font, 0)
			CDW2static2.Font = VB6.FontChangeName(CDW2static2.Font, "MS Sans Serif")
			CDW2static2.Font = VB6.FontChangeGdiCharSet(CDW2static2.Font, 0)
			CDW2DwState.Font = VB6.FontChangeName(CDW2DwState.Font, "MS Sans Serif")
			CDW2DwState.Font = VB6.FontChangeGdiCharSet(CDW2DwState.Font, 0)
			CDW2btnOpenDrawer.Font = VB6.FontChangeName(CDW2btnOpenDrawer.Font, "MS Sans Serif")
			CDW2btnOpenDrawer.Font = VB6.FontChangeGdiCharSet(CDW2btnOpenDrawer.Font, 0)

			btnClose.Font = VB6.FontChangeName(btnClose.Font, "MS Sans Serif")
			btnClose.Font = VB6.FontChangeGdiCharSet(btnClose.Font, 0)
		End If
	End Sub
	'
	'------------------------------------------------------------------------------------------------------------------
	Private Function FormInit_Proc() As Boolean
		' Order matters: Init_Proc sets the language flags and font faces before FontSet_Proc
		' sizes them, and the caption is fetched before the duplicate check. The method controls
		' are hidden here and are shown by the start procedures only after a drawer opens. The
		' function returns False only when DeviceUnusedFlag is set.
		Dim handle As Integer
		Dim CaptionName As String

		Init_Proc()   ' 日本語，英語切り替え

		FontSet_Proc() ' フォントサイズ設定

		CaptionName = Me.CaptionSet_Proc(DEV_CDW)
		' This check runs before Me.Text is set, so only a copy already running carries the caption.
		' If one exists, it is brought forward and End stops this process at once. FormClosed does
		' not run, and no device has been opened yet.
		handle = FindWindow(vbNullString, CaptionName)
		If handle Then
			SetForegroundWindow(handle)
			End
		End If
		Me.Text = CaptionName

		' Explain starts disabled because no error code has been saved yet.
		CDW1btnExplain.Enabled = False
		CDW2btnExplain.Enabled = False

		' 全てのボタンに機能を割り当て
		btnClose.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_CLOSE)

		' 全てのフレームにテキストを割り当て
		CDW1Group.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_CDW1)
		CDW1btnExplain.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_EXPLAIN)
		CDW1btnOpenDrawer.Visible = False
		CDW1DwState.Visible = False
		CDW1static1.Visible = False
		CDW1static2.Visible = False

		CDW2Group.Text = My.Resources.ResourceManager.GetString("str" & IDS_COMMON_CDW2)
		CDW2btnExplain.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_EXPLAIN)
		CDW2btnOpenDrawer.Visible = False
		CDW2DwState.Visible = False
		CDW2static1.Visible = False
		CDW2static2.Visible = False


		'-----------------------------------------------------------------------
		'ＪＰＯＳ　１．０３　サポート処理
		'-----------------------------------------------------------------------
		'
		'csvファイルのDeviceServiceVersionが
		'ＪＰＯＳ　１．３に設定されていたらFormInit_Proc=Falseとなりそこで終了する。
		'
		'１．３に設定されていたら 常に"DEVICE UNUSED"と表示させます。
		'
		'csvファイルのDeviceServiceVersionが
		'ＪＰＯＳ　１．４以降ならFormInit_Proc=True となり以降の処理に進む
		'-----------------------------------------------------------------------
		If DeviceUnusedFlag = True Then

			' Both message areas get the unused text in the error color with RetValue2 disabled.
			' This stays on screen because no drawer is started afterwards.
			CDW1RetValue2.Enabled = False
			CDW1RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
			CDW1RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_UNUSED)

			CDW2RetValue2.Enabled = False
			CDW2RetValue1.ForeColor = System.Drawing.ColorTranslator.FromOle(255)
			CDW2RetValue1.Text = My.Resources.ResourceManager.GetString("str" & IDS_CDW_DLG_UNUSED)

			FormInit_Proc = False
			Exit Function

		End If

		FormInit_Proc = True

	End Function

End Class
