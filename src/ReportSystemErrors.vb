Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Module RS232Funcs
    '**************************************************************************
    '*                    CONSTANT Declarations                               *
    '**************************************************************************
    Public WithEvents hPortA As SerialPort
    Public WithEvents hPortT As SerialPort
    Public WithEvents hPortS As SerialPort
    Public strPortNameA As String
    Public strPortNameT As String
    Public strPortNameS As String
    Public dwBytesTransferred As Integer
    Public dwBytesToRead As Integer
    Public dwBytesWritten As Integer
    Public dwBytesToWrite As Integer
    Public dbBytesRed(32) As Byte
    Public outputBuffer(32) As Byte
    Const MAX_READ_RETRIES As Integer = 5

    '***************************************************************************
    '*  Name:       ClearCommPort()                                            *
    '*  Inputs:     hSerialPort                                                *
    '*              file handle of serial port to be cleared and purged        *
    '                     32 bytes are read from board                        *
    '*  Returns:    1 if bytes were read, 0 if the read timed out              *
    '*  Does : read and discard pending bytes from the port                    *
    '***************************************************************************

    Public Function ClearCommPort(ByRef hSerialPort As SerialPort) As Integer
        ' A 1 ms timeout keeps the drain from blocking; one Read discards at most 32 bytes, and 10
        ' ms is restored on both paths.
        hSerialPort.ReadTimeout = 1
        Try
            dwBytesTransferred = hSerialPort.Read(dbBytesRed, 0, 32)
        Catch
            hSerialPort.ReadTimeout = 10
            Return 0
        End Try
        hSerialPort.ReadTimeout = 10
        Return 1
    End Function
    Private Sub ReportComm(ByVal lpszMessage As String)
    End Sub

    '***************************************************************************
    '*  Name:       WriteToCommPort()                                          *
    '*  Inputs:     hSerialPort ,outputBuffer(),dwBytesToWrite                 *
    '*              file handle of serial port | Data to be written to port |  * 
    '*              dimension of data into port                                *
    '*  Returns:    null                                                       *
    '*  Does : write bytes to port A or T or S                                 *
    '***************************************************************************
    Public Sub WriteToCommPort(ByRef hSerialPort As SerialPort)
        Try
            ' Sends the first dwBytesToWrite bytes of the shared outputBuffer, so both must be set
            ' first; a failure is logged, not raised.
            hSerialPort.Write(outputBuffer, 0, dwBytesToWrite)
        Catch
            ReportSystemErrors.ReportSystemError("WriteToCommPort")
        End Try
    End Sub


    '***************************************************************************
    '*  Name:       ReadCommPort()                                             *
    '*  Inputs:     hSerialPort                                                *
    '*  Returns:    1 when dwBytesToRead bytes are read, 0 after failed reads  *
    '*  Globals:    dwBytesTransferred : used                                  *
    '*              dwBytesToRead      : used                                  *
    '*  Does : read bytes until dwBytesToRead are read                         *
    '***************************************************************************
    Public Function ReadCommPort(ByRef hSerialPort As SerialPort) As Integer
        Dim dwbytesread As Integer
        Dim dwRetries As Integer = 0
        Dim receivedByte As Integer
        If dwBoard = 2 And dwKaroBuild = 0 Then
            Thread.Sleep(2)           'try 2 ms pauses
        End If
        dwRetries = 0
        dwBytesTransferred = 0
        ' Each byte resets the retry count, so only five failed reads in a row give 0; bytes
        ' already read stay in dbBytesRed with their count in dwBytesTransferred.
        Do
            Try
                receivedByte = hSerialPort.ReadByte
            Catch : dwRetries = dwRetries + 1
                If dwRetries >= MAX_READ_RETRIES Then
                    Return 0
                Else
                    Continue Do
                End If
            End Try
            ' dbBytesRed holds 33 bytes (0 to 32), so dwBytesToRead above 33 raises an index error
            ' outside the Try; zero or less still reads one byte.
            dbBytesRed(dwBytesTransferred) = receivedByte And 255
            dwBytesTransferred = dwBytesTransferred + 1
            dwRetries = 0
            If dwBytesTransferred >= dwBytesToRead Then
                Exit Do
            End If
        Loop
        Return 1
    End Function
End Module

Public Class ReportSystemErrors
    Public Const MAX_SYSTEM_ERRORS As Integer = 30
    Private Shared ListSystemErrors As New ArrayList
    Private Shared errorNumber As Integer = 0
    Private Shared systemErrorsOn As Boolean = True
    Public Shared rci3ReadCommPort As Boolean = False

    Shared Sub ReportSystemError(ByVal errorString As String)
        ' While off, errors are discarded, not held back.
        If Not systemErrorsOn Then Return
        ' Keeps at most 30 entries, dropping the oldest.
        If ListSystemErrors.Count >= MAX_SYSTEM_ERRORS Then
            ListSystemErrors.RemoveAt(0)                 'remove first one if full
        End If
        ' Str adds a leading space for non-negative numbers, so entries read like " 7
        ' WriteToCommPort".
        ListSystemErrors.Add(Str(errorNumber) + " " + errorString)
        ' Numbers run 0 to 30 and then wrap, so after entry 30 comes 0 and numbers do not follow
        ' list position.
        errorNumber = If(errorNumber < MAX_SYSTEM_ERRORS, errorNumber + 1, 0)
    End Sub
    Shared Sub ClearList()
        ListSystemErrors.Clear()
    End Sub
    Shared ReadOnly Property reportArray() As ArrayList
        Get
            ' This is the live shared list, not a copy, so ClearList empties what callers hold.
            Return ListSystemErrors
        End Get
    End Property
    Shared ReadOnly Property reportSystemErrorsOn() As Boolean
        Get
            Return systemErrorsOn
        End Get
    End Property
    Shared WriteOnly Property setSystemErrorsOn() As Boolean
        Set(ByVal value As Boolean)
            systemErrorsOn = value

        End Set
    End Property
End Class
