''' <summary>
''' Msg is a modal message box that stands in for MsgBox and returns a DialogResult. Show pads short
''' text with leading line breaks and picks which of its three buttons appear from the MsgBoxStyle.
''' It records that style in Showng, starts TimerMsg and blocks in ShowDialog. A button handler, or
''' the timer tick, then sets DialogResult, which closes the box; Showng decides between Yes/No and
''' OK/Cancel. After the box closes, mouse capture is released on the Form1 control that was active
''' when Show was called.
''' </summary>
Public Class Msg
    ''' <summary>
    ''' Written by Show before ShowDialog and read by the click handlers, so each call's result
    ''' follows the style passed to that call.
    ''' </summary>
    Dim Showng As MsgBoxStyle

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Overloads Function Show(ByVal lblMsgText As String, Optional ByVal Shown As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Timeout As Integer = 10000, Optional ByVal OKCText As String = "Ok", Optional ByVal CancelText As String = "Cancel") As System.Windows.Forms.DialogResult
        ' Timeout is in milliseconds, 10000 giving ten seconds. The tick runs btnCancel_Click, so
        ' an unanswered box closes as Cancel, or as No for YesNo.
        TimerMsg.Interval = Timeout
        TimerMsg.Enabled = True
        '-----------------------------------------------------'also below if short put in an extra line
        If Len(lblMsgText) < 84 Then lblMsgText = vbCrLf & lblMsgText
        'maybe a bit more ie 28 will deal with most - the more the more blank lines
        If Len(lblMsgText) < 28 Then lblMsgText = vbCrLf & lblMsgText
        ' The second length test measures the text after the first line break was added, which is
        ' two characters longer. A 20-character message becomes 22 and gets two leading breaks,
        ' but a 26-character one becomes 28 and gets only one. A 50-character message gets one
        ' break, and one of 84 or more gets none.
        lblMsg.Text = lblMsgText
        ' OkOnly shows only btnOk. Information shows no button at all, so the box waits for the
        ' timer or for the window to be closed some other way.
        If Shown = MsgBoxStyle.OkOnly Then
            Me.btnOkC.Visible = False
            Me.btnCancel.Visible = False
            Me.btnOk.Visible = True
        ElseIf Shown = MsgBoxStyle.Information Then
            Me.btnOkC.Visible = False
            Me.btnCancel.Visible = False
            Me.btnOk.Visible = False
        ElseIf Shown = MsgBoxStyle.YesNo Then
            Me.btnOkC.Visible = True
            Me.btnCancel.Visible = True
            Me.btnOk.Visible = False
            Me.btnOkC.Text = "YES"
            Me.btnCancel.Text = "NO"
        Else
            ' Any other style, OkCancel for example, shows btnOkC and btnCancel with the caller's
            ' captions.
            Me.btnOkC.Visible = True
            Me.btnCancel.Visible = True
            Me.btnOk.Visible = False
            Me.btnOkC.Text = OKCText
            Me.btnCancel.Text = CancelText
        End If
        Showng = Shown
        ' A box shown from one of Form1's Leave handlers, as a mouse press moves the focus, takes
        ' that press's release; under Mono the control pressed (Form1's active control by then)
        ' captures the mouse once the box has closed, and would take every later click. It lets go
        ' as soon as the press has been handled.
        Dim pressed As Control = If(frmForm1 Is Nothing, Nothing, frmForm1.ActiveControl)
        Dim result As System.Windows.Forms.DialogResult = Me.ShowDialog
        ' BeginInvoke queues the release to run after the pending press has been handled. The
        ' handle check is needed because BeginInvoke cannot post to a control that has no handle.
        If pressed IsNot Nothing AndAlso pressed.IsHandleCreated Then pressed.BeginInvoke(New MethodInvoker(Sub() pressed.Capture = False))
        Return (result)
    End Function

    ''' <summary>
    ''' Setting DialogResult on the modal form closes it and ends the ShowDialog call in Show.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, TimerMsg.Tick
        TimerMsg.Enabled = False
        TextBox1.Visible = False
        If Showng = MsgBoxStyle.YesNo Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub btnOkC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkC.Click
        TimerMsg.Enabled = False
        TextBox1.Visible = False
        If Showng = MsgBoxStyle.YesNo Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' btnOk is visible only for OkOnly, so it always answers OK.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        TimerMsg.Enabled = False
        TextBox1.Visible = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Msg_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stopping the timer on every close, including the window's own close box, keeps a later
        ' tick from reaching btnCancel_Click.
        TimerMsg.Enabled = False
    End Sub
End Class

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), Global.Microsoft.VisualBasic.HideModuleNameAttribute()> Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is built on the first access and then reused for every later lookup.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MelviVik.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module

End Namespace


Namespace My


#Region " Updated settings "
    <Global.System.Runtime.CompilerServices.CompilerGenerated(), Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized wraps the single shared instance, so reads and writes through it are
        ''' synchronized across threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Settings are written at shutdown only when the application's SaveMySettingsOnExit is
            ' on.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   ' The outer check skips the lock once the handler is attached. The inner check,
                   ' made under the lock, stops two threads from both attaching it, so
                   ' AutoSaveSettings runs once at shutdown.
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
#End Region
End Namespace

Namespace My
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> Friend Module MySettingsProperty

    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> Friend ReadOnly Property Settings() As Global.MelviVik.My.MySettings
        Get
            ' Going through Default means the first use of My.Settings also attaches the shutdown
            ' auto-save.
            Return Global.MelviVik.My.MySettings.Default
        End Get
    End Property
End Module
End Namespace
