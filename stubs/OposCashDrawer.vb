' Stand-in for the OPOS cash drawer ActiveX control (AxOposCashDrawer_CCO) and the drawers behind it,
' which cannot be had here. Each drawer is a text file named after its logical name in the folder
' that CDW_DEVICES names, else the current folder. Its words tell the drawer's state: "open" or
' "closed", "offline", "nostatus" (no status sensor), or a number, an extended error that OpenDrawer
' fails with. A missing file reads as offline once the drawer is open.

Namespace AxOposCashDrawer_CCO

    Public Class _IOPOSCashDrawerEvents_StatusUpdateEventEvent
        Public data As Integer

        Public Sub New(ByVal data As Integer)
            Me.data = data
        End Sub
    End Class

    Public Class AxOPOSCashDrawer
        Inherits Control
        Implements ISupportInitialize

        Private Const OPOS_SUCCESS As Integer = 0
        Private Const OPOS_E_CLOSED As Integer = 101
        Private Const OPOS_E_DISABLED As Integer = 105
        Private Const OPOS_E_ILLEGAL As Integer = 106
        Private Const OPOS_E_OFFLINE As Integer = 108
        Private Const OPOS_E_NOEXIST As Integer = 109
        Private Const OPOS_E_EXTENDED As Integer = 114
        Private Const OPOS_PS_UNKNOWN As Integer = 2000
        Private Const OPOS_PS_ONLINE As Integer = 2001
        Private Const OPOS_PS_OFF_OFFLINE As Integer = 2004

        Private m_Path As String
        Private m_Enabled As Boolean
        Private m_PowerNotify As Integer
        Private m_WasOnline As Boolean
        Private m_WasOpened As Boolean
        Private WithEvents m_Watch As New Timer With {.Interval = 200}

        Public Event StatusUpdateEvent(ByVal sender As Object, ByVal e As _IOPOSCashDrawerEvents_StatusUpdateEventEvent)

        ''' <summary>
        ''' Kept but never read in this stub, whereas the ActiveX host applies the saved OcxState to
        ''' the control it creates.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ResultCode As Integer
        Public Property ResultCodeExtended As Integer

        Public Sub New()
            ' The ActiveX control shows nothing at run time.
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function Open(ByVal DeviceName As String) As Integer
            Dim folder As String = If(Environment.GetEnvironmentVariable("CDW_DEVICES"), Environment.CurrentDirectory)
            Dim path As String = System.IO.Path.Combine(folder, DeviceName)
            If Not File.Exists(path) Then Return Result(OPOS_E_NOEXIST)
            m_Path = path
            Return Result(OPOS_SUCCESS)
        End Function

        Public Function Close() As Integer
            If m_Path Is Nothing Then Return Result(OPOS_E_CLOSED)
            DeviceEnabled = False
            m_Path = Nothing
            Return Result(OPOS_SUCCESS)
        End Function

        Public Property PowerNotify As Integer
            Get
                Return m_PowerNotify
            End Get
            Set(ByVal value As Integer)
                If m_Path Is Nothing Then
                    Result(OPOS_E_CLOSED)
                ElseIf m_Enabled OrElse (value <> 0 AndAlso value <> 1) Then
                    Result(OPOS_E_ILLEGAL)
                Else
                    m_PowerNotify = value
                    Result(OPOS_SUCCESS)
                End If
            End Set
        End Property

        Public Property DeviceEnabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                If m_Path Is Nothing Then
                    Result(OPOS_E_CLOSED)
                ElseIf value AndAlso Not Online() Then
                    Result(OPOS_E_OFFLINE)
                Else
                    m_Enabled = value
                    m_WasOnline = True
                    m_WasOpened = DrawerOpened
                    m_Watch.Enabled = value
                    Result(OPOS_SUCCESS)
                End If
            End Set
        End Property

        Public ReadOnly Property CapStatus As Boolean
            Get
                Return Array.IndexOf(Words(), "nostatus") < 0
            End Get
        End Property

        Public ReadOnly Property DrawerOpened As Boolean
            Get
                ' Follows the file's words even when CapStatus is false ("nostatus open" reads as
                ' open), unlike an OPOS cash drawer, whose DrawerOpened stays false when it cannot
                ' report status.
                Return Array.IndexOf(Words(), "open") >= 0
            End Get
        End Property

        Public ReadOnly Property PowerState As Integer
            Get
                If Not m_Enabled OrElse m_PowerNotify <> 1 Then Return OPOS_PS_UNKNOWN
                Return If(Online(), OPOS_PS_ONLINE, OPOS_PS_OFF_OFFLINE)
            End Get
        End Property

        Public Function OpenDrawer() As Integer
            If m_Path Is Nothing Then Return Result(OPOS_E_CLOSED)
            If Not m_Enabled Then Return Result(OPOS_E_DISABLED)
            If Not Online() Then Return Result(OPOS_E_OFFLINE)
            Dim words() As String = Me.Words()
            For Each word As String In words
                Dim extended As Integer
                If Integer.TryParse(word, extended) Then
                    ResultCodeExtended = extended
                    Return Result(OPOS_E_EXTENDED)
                End If
            Next
            File.WriteAllText(m_Path, String.Join(" ", words.Where(Function(w) w <> "closed" AndAlso w <> "open").Concat({"open"})))
            Return Result(OPOS_SUCCESS)
        End Function

        ' Watches the drawer's file on the UI thread and reports each change of its state.
        Private Sub m_Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Watch.Tick
            Dim nowOnline As Boolean = Online()
            If nowOnline <> m_WasOnline Then
                m_WasOnline = nowOnline
                If m_PowerNotify = 1 Then RaiseStatus(If(nowOnline, OPOS_PS_ONLINE, OPOS_PS_OFF_OFFLINE))
            End If
            If nowOnline AndAlso DrawerOpened <> m_WasOpened Then
                m_WasOpened = Not m_WasOpened
                RaiseStatus(If(m_WasOpened, 1, 0))
            End If
        End Sub

        Private Sub RaiseStatus(ByVal status As Integer)
            RaiseEvent StatusUpdateEvent(Me, New _IOPOSCashDrawerEvents_StatusUpdateEventEvent(status))
        End Sub

        Private Function Online() As Boolean
            Return File.Exists(m_Path) AndAlso Array.IndexOf(Words(), "offline") < 0
        End Function

        Private Function Words() As String()
            If m_Path Is Nothing OrElse Not File.Exists(m_Path) Then Return New String() {}
            Return File.ReadAllText(m_Path).ToLowerInvariant().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        End Function

        Private Function Result(ByVal code As Integer) As Integer
            ResultCode = code
            Return code
        End Function

    End Class

End Namespace
