Imports System.IO
Imports System.Math
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO.Ports

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'This form sets up and monitors the GUI for the LDCM project version A

    '-------------------------------
    Private WithEvents mySerialPort As New SerialPort()
    '-------------------------------

    Private laserGoingOnCounter As Integer = 0
    Private laserGoingOn As Boolean = False
    Private flashButtons() As Boolean = {False, False, False, False}
    Private timerInterval As Integer = 2

    Private measurementsActive As Boolean = False
    Private portIdentifier(128) As portInfo
    ''' <summary>
    ''' VB declares the upper bound, so this holds 54 entries, indices 0 to 53.
    ''' </summary>
    Private errorCodes(53) As errorInfo
    ''' <summary>
    ''' 256 entries, indices 0 to 255, one for every possible byte value.
    ''' </summary>
    Private crcTable(255) As UInt16
    Private instrumentAttached As Boolean = False
    Private instrumentCount As Integer = 0
    Private selectedInstrument As Integer = 0
    Private instrumentList As Integer = listType.SerialNum
    Public logList(10) As Boolean
    Public logadc As Boolean = False

    Private settings(50) As settingInfo

    '-------------------------------------------------

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
