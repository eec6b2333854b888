' Adds a bordered panel field to the form and declares three Win32 imports: two that show or bring
' a window to the front, and one that copies pixels between device contexts.
Option Explicit On
#Region "Imports"
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D

Imports System
#End Region
''' <summary>
''' This is the main application class
''' </summary>
''' 
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents pnlEdge As System.Windows.Forms.Panel

#Region "declarations and definitions"

#Region "member variables (gobal variables)"

#End Region
#End Region
#Region "applicaiton start stop functions"

    ' Pinvoke for API function
    Private Declare Auto Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean

    ''' <summary>
    ''' Takes a top-level window handle and returns True only when Windows moves that window to the
    ''' foreground.
    ''' </summary>
    Private Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal handle As IntPtr) As Boolean

    ''' <summary>
    ''' Copies a rectangle of size nWidth by nHeight from hdcSrc at (nXSrc, nYSrc) to hdcDest at
    ''' (nXDest, nYDest), combining the pixels as dwRop specifies.
    ''' </summary>
    Private Declare Unicode Function BitBlt Lib "gdi32.DLL" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
                                                   ByVal nYDest As Integer, ByVal nWidth As Integer, _
                                                   ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
                                                   ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
                                                   ByVal dwRop As Integer) As System.Boolean
    '------------------------------------------------------------------------------------------------------------------------------------
#End Region

End Class
