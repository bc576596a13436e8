<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real forms on drawer files in a device folder of each test's own, with the stand-ins
''' from stubs/ as the program has them.
''' </summary>
Public Class CDWFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh random folder, which
    ''' the constructor points CDW_DEVICES at and Dispose deletes with every drawer file in it.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Saved so Dispose can put back what the language test changes; if LC_ALL was unset this is
    ''' Nothing, and setting Nothing back removes the variable again.
    ''' </summary>
    Private ReadOnly m_Locale As String = Environment.GetEnvironmentVariable("LC_ALL")
    Private m_Form As CDWForm

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
        ' A process-wide setting that the stub's Open reads and that started processes inherit,
        ' which is why the assembly attribute above runs the tests one at a time.
        Environment.SetEnvironmentVariable("CDW_DEVICES", m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A form that was shown modelessly and then closed is already disposed, so only a form a
        ' test left open is closed here.
        If m_Form IsNot Nothing AndAlso Not m_Form.IsDisposed Then m_Form.Close()
        Environment.SetEnvironmentVariable("LC_ALL", m_Locale)
        Directory.Delete(m_Folder, True)
    End Sub

    ' Writes each drawer's file (Nothing leaves it missing), then shows CDWForm.
    Private Function Start(ByVal drawer1 As String, ByVal drawer2 As String) As CDWForm
        SetDrawer(1, drawer1)
        SetDrawer(2, drawer2)
        ' The tests assert on the form right after Start returns, so both drawer files must be in
        ' place before the form is built and shown.
        m_Form = New CDWForm()
        m_Form.Show()
        Return m_Form
    End Function

    Private Sub SetDrawer(ByVal number As Integer, ByVal words As String)
        ' A missing file makes the stub's Open fail with OPOS_E_NOEXIST; writing Nothing cannot
        ' remove a file an earlier Start wrote, so tests delete it themselves.
        If words IsNot Nothing Then File.WriteAllText(DrawerFile(number), words)
    End Sub

    Private Function DrawerFile(ByVal number As Integer) As String
        ' Joined to the same folder the stub combines with the device name passed to Open, so the
        ' name must match that device name exactly.
        Return Path.Combine(m_Folder, "CALTETIX.CDW." & number)
    End Function

    ' Pumps the message loop, bounded, until the condition holds.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        ' Returns False after about five seconds, so the Assert.True around each call fails
        ' instead of hanging; at 20 ms a sleep that is at most about 250 checks.
        Dim until As Date = Date.Now.AddSeconds(5)
        Do Until condition()
            If Date.Now > until Then Return False
            ' WinForms timers tick only through the message loop, so this is what lets the stub's
            ' 200 ms watch timer see file changes and raise status events on this thread.
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Clicks a Detail button and reads the modal ExplainForm as "title: explanation" from a timer,
    ' then closes it with its own button.
    Private Shared Function ReadDetail(ByVal detail As Button) As String
        Dim seen As String = Nothing
        ' Needed because clicking a button that shows a modal form blocks until that form closes;
        ' the modal loop still dispatches this timer's ticks.
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim explain As ExplainForm = Application.OpenForms.OfType(Of ExplainForm)().FirstOrDefault()
                    If explain Is Nothing Then Return
                    ' A second sighting means the OK click on an earlier tick left the form open;
                    ' recording that and closing the form lets the blocked click return.
                    If seen IsNot Nothing Then
                        seen = "not closed by its button"
                        explain.Close()
                        Return
                    End If
                    seen = explain.Text & ": " & explain.Static2.Text
                    explain.btnOK.PerformClick()
                End Sub
            timer.Start()
            ' Returns at once if no ExplainForm is shown, and then seen stays Nothing.
            detail.PerformClick()
        End Using
        Return seen
    End Function

    Private Shared Function IsRed(ByVal box As TextBox) As Boolean
        ' Compares ARGB values because Color equality also compares how the color was made, so a
        ' red built from ARGB would not equal Color.Red.
        Return box.ForeColor.ToArgb() = Color.Red.ToArgb()
    End Function

    <Fact>
    Public Sub Start_ShowsEachDrawerOrItsOpenError()
        ' Both files present and closed, so each drawer opens and enables and its state box reads
        ' FALSE.
        Dim form As CDWForm = Start("closed", "closed")
        Assert.True(form.CDW1btnOpenDrawer.Visible)
        Assert.Equal("Set DrawerOpened = FALSE", form.CDW1DwState.Text)
        Assert.True(form.CDW2btnOpenDrawer.Visible)
        Assert.Equal("Set DrawerOpened = FALSE", form.CDW2DwState.Text)
        form.Close()

        ' Removes the file the first Start wrote; passing Nothing below would leave it in place.
        File.Delete(DrawerFile(2))
        form = Start("closed", Nothing)
        Assert.Equal("Set DrawerOpened = FALSE", form.CDW1DwState.Text)
        Assert.False(form.CDW2btnOpenDrawer.Visible)
        Assert.Equal("0001 : Error", form.CDW2RetValue1.Text)
        Assert.Equal("Return Code: OPOS_E_NOEXIST", form.CDW2RetValue2.Text)
        Assert.True(IsRed(form.CDW2RetValue2))
        Assert.True(form.CDW2btnExplain.Enabled)
    End Sub

    <Fact>
    Public Sub OpenDrawer_OpensTheDrawerOrShowsItsExtendedError()
        ' The number in drawer 2's file makes the stub's OpenDrawer fail with OPOS_E_EXTENDED and
        ' put 202 in ResultCodeExtended.
        Dim form As CDWForm = Start("closed", "closed 202")
        form.CDW1btnOpenDrawer.PerformClick()
        ' The stub rewrites the file without "closed" and "open" and then appends "open", so
        ' "closed" becomes "open".
        Assert.Equal("open", File.ReadAllText(DrawerFile(1)).Trim())
        ' The state box follows a status event that comes only with a later tick of the stub's
        ' timer, hence the wait instead of a direct check.
        Assert.True(WaitFor(Function() form.CDW1DwState.Text = "Set DrawerOpened = TRUE"))

        form.CDW2btnOpenDrawer.PerformClick()
        Assert.Equal("1.OpenDrawer Failure", form.CDW2RetValue1.Text)
        Assert.Equal("Return Code: OPOS_E_EXTENDED(OPOS_CALTETIX_ECASH_SYSTEM)", form.CDW2RetValue2.Text)
        Assert.True(IsRed(form.CDW2RetValue2))
    End Sub

    <Fact>
    Public Sub StatusUpdate_FollowsADrawerShutByHandAndGoneOffline()
        ' Starts open, and the 202 makes the click below fail with an extended error, which
        ' enables the Explain button.
        Dim form As CDWForm = Start("open 202", "closed")
        Assert.Equal("Set DrawerOpened = TRUE", form.CDW1DwState.Text)
        form.CDW1btnOpenDrawer.PerformClick()
        Assert.True(form.CDW1btnExplain.Enabled)
        ' The next tick sees DrawerOpened change from true to false and raises status 0.
        SetDrawer(1, "closed")
        Assert.True(WaitFor(Function() form.CDW1DwState.Text = "Set DrawerOpened = FALSE"))
        ' The status update replaces the error shown before it.
        Assert.Equal("", form.CDW1RetValue2.Text)
        Assert.False(form.CDW1btnExplain.Enabled)

        ' Offline makes the stub's Online false; it raises a power status only when PowerNotify
        ' was 1 before enabling, so this wait also shows that the form set it.
        SetDrawer(1, "offline")
        Assert.True(WaitFor(Function() form.CDW1RetValue1.Text = "Set Drawer = load"))
        Assert.True(IsRed(form.CDW1RetValue1))
    End Sub

    <Fact>
    Public Sub Detail_ExplainsEachGroupsSavedCode()
        ' Drawer 1's saved code comes from the failing OpenDrawer, drawer 2's from the Open that
        ' found no file.
        Dim form As CDWForm = Start("closed 202", Nothing)
        form.CDW1btnOpenDrawer.PerformClick()
        Assert.Equal("Cash Drawer: System failure on ECASH control server", ReadDetail(form.CDW1btnExplain))
        Assert.Equal("Cash Drawer: Device does not exist", ReadDetail(form.CDW2btnExplain))
    End Sub

    <Fact>
    Public Sub Close_DisablesAndClosesBothDrawers()
        Dim form As CDWForm = Start("closed", "closed")
        form.btnClose.PerformClick()
        Assert.True(form.IsDisposed)
        For Each drawer As AxOposCashDrawer_CCO.AxOPOSCashDrawer In {form.CDW1, form.CDW2}
            Assert.False(drawer.DeviceEnabled)
            ' The stub's Close returns OPOS_E_CLOSED once its path is cleared, so a second Close
            ' here proves that the form already closed each drawer.
            Assert.Equal(CInt(Const_Renamed.OPOS_E_CLOSED), drawer.Close())
        Next
    End Sub

    <Fact>
    Public Sub Language_JapaneseLocaleTakesTheJapaneseFace()
        ' Set before Start, since the form reads it while being built.
        Environment.SetEnvironmentVariable("LC_ALL", "ja_JP.UTF-8")
        Dim form As CDWForm = Start("closed", "closed")
        ' OriginalFontName keeps the face asked for even when an installed substitute replaces it
        ' in Name.
        Assert.Equal("ＭＳ Ｐゴシック", form.CDW1DwState.Font.OriginalFontName)
        Assert.Equal(128, form.CDW1DwState.Font.GdiCharSet)
        form.Close()

        Environment.SetEnvironmentVariable("LC_ALL", "C")
        form = Start("closed", "closed")
        Assert.Equal("MS Sans Serif", form.CDW1DwState.Font.OriginalFontName)
        Assert.Equal(0, form.CDW1DwState.Font.GdiCharSet)
    End Sub

    <Fact>
    Public Sub AlreadyRunning_ASecondCopyEndsAtOnce()
        SetDrawer(1, "closed")
        SetDrawer(2, "closed")
        ' The program under test is taken from the test's own output folder and run under mono.
        Dim program As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CDWSample.exe")

        ' A form of an earlier test may linger on the display until the message loop runs.
        Assert.True(WaitFor(Function() FindWindow(Nothing, "Cash Drawer Test") = 0))
        ' The started copies inherit CDW_DEVICES, so they open the drawer files written above.
        Using first As Process = Process.Start("mono", """" & program & """")
            Assert.True(WaitFor(Function() FindWindow(Nothing, "Cash Drawer Test") <> 0))
            Using second As Process = Process.Start("mono", """" & program & """")
                ' Bounded at 15 seconds; a copy that does not end by then is killed so the test
                ' cannot hang.
                Dim ended As Boolean = second.WaitForExit(15000)
                If Not ended Then second.Kill()
                ' Killed before the asserts, so a failing assert does not leave the first copy
                ' running.
                first.Kill()
                Assert.True(ended)
                Assert.Equal(0, second.ExitCode)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Conversions_NameKnownCodesAndOthers()
        ' Known codes give their constant names, and any other code gives "Other: " with the
        ' number, as for 0.
        Assert.Equal("OPOS_E_BUSY", ConvertErrorCode(113))
        Assert.Equal("Other: 0", ConvertErrorCode(0))
        Assert.Equal("OPOS_CALTETIX_ECASH_OPEN", ConvertExplanation_CDW(201))
        Assert.Equal("OPOS_CALTETIX_ECASH_ETC", ConvertExplanation_CDW(210))
        ' 114 is outside the codes this conversion names, so it falls through to "Other: 114" even
        ' though it is OPOS_E_EXTENDED.
        Assert.Equal("Other: 114", ConvertExplanation_CDW(114))
        Assert.Equal("ECASH I/F driver open failure", ConvertExplanationRes_CDW(201))
        Assert.Equal("Failure on ECASH control server", ConvertExplanationRes_CDW(210))
        Assert.Equal("Other", ConvertExplanationRes_CDW(0))
    End Sub

    <Fact>
    Public Sub Start_DrawerOfflineShowsTheEnableError()
        ' The file exists, so the stub's Open succeeds, but enabling then fails with
        ' OPOS_E_OFFLINE and the Open Drawer button stays hidden.
        Dim form As CDWForm = Start("offline", "closed")
        Assert.False(form.CDW1btnOpenDrawer.Visible)
        Assert.Equal("Other Code", form.CDW1RetValue1.Text)
        Assert.Equal("Return Code: OPOS_E_OFFLINE", form.CDW1RetValue2.Text)
    End Sub

    <Fact>
    Public Sub Start_DrawerWithoutStatusSensorHasNoStateBox()
        ' "nostatus" makes CapStatus false for drawer 1 only, so only its state box is hidden.
        Dim form As CDWForm = Start("nostatus closed", "closed")
        Assert.True(form.CDW1btnOpenDrawer.Visible)
        Assert.False(form.CDW1DwState.Visible)
        Assert.True(form.CDW2DwState.Visible)
    End Sub

    <Fact>
    Public Sub ExplainForm_UnknownCodeIsOther()
        ' Shown alone with both codes zero, which neither conversion names.
        Using explain As New ExplainForm
            explain.ErrorCode = 0
            explain.ErrorCodeEx = 0
            explain.Show()
            Assert.Equal("Other", explain.Static2.Text)
        End Using
    End Sub

End Class
