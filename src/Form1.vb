' Declares the main window's state for a partial Windows Forms class: its designer-created
' controls, culture and Win32 constants, cached values and native entry points, with no procedures
' of its own. The WithEvents controls can be wired to handlers by Handles clauses anywhere in the
' class. The native declarations pair with the constants: SW_RESTORE is meant for ShowWindow, and
' the DESKTOP resolution indexes for GetDeviceCaps.
Imports Microsoft.Win32
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A .NET culture name (English, United Kingdom), in the form CultureInfo accepts, for fixing
    ''' number and text formatting regardless of the user's regional settings.
    ''' </summary>
    Private Const ENGLISH_BRITISH As String = "en-GB"

#Region " Windows Forms Designer generated code "

    ''' <summary>
    ''' By designer convention, non-visual components such as timers are added to this container so
    ''' the form disposes of them with itself.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets procedures in this class bind to a control's events through Handles clauses,
    ''' and Friend exposes each control to the rest of the assembly.
    ''' </summary>
    Friend WithEvents chkCantGradInter As System.Windows.Forms.CheckBox
    Friend WithEvents chkRadMethod As System.Windows.Forms.CheckBox
    Friend WithEvents txtPickLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAttachLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotalLoad As System.Windows.Forms.Label
    Friend WithEvents chkStabiliser As System.Windows.Forms.CheckBox
    Friend WithEvents chkAxleLockFront As System.Windows.Forms.CheckBox
    Friend WithEvents chkAxleLockRear As System.Windows.Forms.CheckBox
    Friend WithEvents txtHeightMax As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlCant As System.Windows.Forms.Panel
    Friend WithEvents btnCantUD As System.Windows.Forms.RadioButton
    Friend WithEvents picUpDnCant As System.Windows.Forms.PictureBox
    Friend WithEvents lblConfigMachine As System.Windows.Forms.Label
    Friend WithEvents btnClipText As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSlewMin As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblBackRestrict As System.Windows.Forms.Label
    Friend WithEvents lblMaxHeight As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so handlers can touch controls directly,
    ''' but a long handler blocks the window.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents picOrient As System.Windows.Forms.PictureBox
    Friend WithEvents btnClipImage As System.Windows.Forms.Button
    Friend WithEvents txtStub As System.Windows.Forms.TextBox
    Friend WithEvents txtDipp As System.Windows.Forms.TextBox
    Friend WithEvents lblStub As System.Windows.Forms.Label
    Friend WithEvents lblDipp As System.Windows.Forms.Label
    Friend WithEvents txtFore As System.Windows.Forms.TextBox
    Friend WithEvents lblFore As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents lblInfoA As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblRat As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaxLiftRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHeightMin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSlewMax As System.Windows.Forms.TextBox
    Friend WithEvents txtCant As System.Windows.Forms.TextBox
    Friend WithEvents pnlArcs As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCantUp As System.Windows.Forms.RadioButton
    Friend WithEvents btnCantDn As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label

#End Region

    ''' <summary>
    ''' Starts False as a default Boolean until code in the class sets it.
    ''' </summary>
    Private Initialised As Boolean
    Public dataFoundAtLowestCapacity As DataAtLowestCapacity
    Private Const NOT_IN_FILE As Integer = 999999
    ''' <summary>
    ''' Declared outside the designer region, so it stays Nothing until code creates an
    ''' ErrorProvider.
    ''' </summary>
    Private errorProvider1 As ErrorProvider
    ''' <summary>
    ''' Win32 nCmdShow value that restores a minimized or maximized window to its normal size and
    ''' position when passed to ShowWindow.
    ''' </summary>
    Private Const SW_RESTORE As Integer = 9
    ''' <summary>
    ''' GetDeviceCaps indexes for the desktop's physical pixel height (117) and width (118), which
    ''' are not scaled by DPI virtualization.
    ''' </summary>
    Private Const DESKTOPVERTRES As Integer = 117
    Private Const DESKTOPHORZRES As Integer = 118

    ''' <summary>
    ''' Plain cached fields: the Doubles and Booleans default to 0 and False and the Strings to
    ''' Nothing until assigned.
    ''' </summary>
    Private savedNumber1 As Double
    Private savedText1 As String
    Private savedText2 As String
    Private savedText3 As String
    Private savedNumber2 As Double
    Private savedText4 As String
    Private savedAngles1 As WorldAnglesStruct
    Private savedAngles2 As WorldAnglesStruct
    Private savedFlag1 As Boolean
    Private savedFlag2 As Boolean
    Private savedNumber3 As Double
    Private savedNumber4 As Double

    ''' <summary>
    ''' ShowWindow's return says whether the window was visible before the call, not whether it
    ''' succeeded; SetLastError lets Marshal.GetLastWin32Error read the error code afterwards.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ShowWindow", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function ShowWindow(ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Windows can refuse the foreground change under its foreground-lock rules, in which case this
    ''' returns False.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetForegroundWindow(ByVal handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Needs a valid device context handle; with DESKTOPHORZRES or DESKTOPVERTRES as nIndex it
    ''' returns the physical screen size in pixels.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="GetDeviceCaps")>
    Private Shared Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

End Class
