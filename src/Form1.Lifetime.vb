Imports System.Net
Imports System.Math
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Environment
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.MessageBox
Imports GsmComm.GsmCommunication
Imports GsmComm.PduConverter


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private WithEvents dlg As New SaveFileDialog
    Private WithEvents FileCopier As New WebClient
    Dim strAppTitle As String = "drariTo 2013 lite"
    Dim numThreads As Integer = 0
    Dim closeRequested As Boolean = False
    Dim counter As Integer = 0
    Dim lvwInd As Integer = 0
    Dim lvwInd2 As Integer = 0
    Dim bRes As Boolean = True
    Dim bRes1 As Boolean = True
    Dim bClm As Boolean = False
    ''' <summary>
    ''' WithEvents initializers run before the constructor body, so Handles clauses on this port
    ''' bind before InitializeComponent.
    ''' </summary>
    Private WithEvents SerialPort As New SerialPort
    Dim bFlashOff As Boolean = True
    Dim bSignOff As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its resources even if disposing the component list
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
