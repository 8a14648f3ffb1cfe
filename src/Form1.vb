' Declares the designer-managed half of a Windows Forms window: the controls it holds, how it is
' built and disposed, and two Win32 functions for reading and writing INI-style profile files. The
' constructor builds the controls once, and Dispose later releases the component container. The
' control fields repeat in sets distinguished by the suffixes 2, 3 and 4, each with matching combo
' boxes, date pickers, text boxes and labels, plus Channel1 to Channel4 check boxes. The profile
' functions are declared here so the rest of the class can read and store settings in an INI file.
Imports System
Imports System.Reflection.Assembly
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO.Ports.SerialPort
Imports System.io.Ports
Imports System.Timers
Imports X4Installer.My.Resources
Imports System.ServiceModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first, because in the designer pattern it creates the
    ''' controls behind the WithEvents fields and lays them out; any field touched before this call
    ''' is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form's Dispose still runs, releasing the window
        ' handle and child controls, even if disposing the component container throws.
        Try
            ' Managed components are released only when disposing is True, meaning Dispose was
            ' called explicitly; on the finalizer path other managed objects may already be gone.
            ' components stays Nothing when the designer never needed a container, so it is
            ' checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets event handlers in this class attach with Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it. The names repeat per set, for
    ''' example cmbHour2, cmbHour3 and cmbHour4, so a change to one set usually has to be mirrored
    ''' in the others.
    ''' </summary>
    Friend WithEvents cmbCaptimeMinute2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLpperiod2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmbSMSinterval2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cmbHour2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinute2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cmbCaptimeHour3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCaptimeMinute3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLpperiod3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents cmbSMSinterval3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmbHour3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinute3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIndexLo3 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblUnits3 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtSerial3 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtIndexHi3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUnit3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChObject3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtMeterName3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIndexLo4 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents lblUnits4 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtSerial4 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtIndexHi4 As System.Windows.Forms.TextBox
    Friend WithEvents cmbUnit4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChObject4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtMeterName4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents cmbCaptimeHour4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCaptimeMinute4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLpperiod4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cmbSMSinterval4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmbHour4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinute4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    ''' <summary>
    ''' Channel1 to Channel4 are independent check boxes, so any number of them can be ticked at the
    ''' same time.
    ''' </summary>
    Friend WithEvents Channel1 As System.Windows.Forms.CheckBox
    Friend WithEvents Channel2 As System.Windows.Forms.CheckBox
    Friend WithEvents Channel3 As System.Windows.Forms.CheckBox
    Friend WithEvents Channel4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtDexcellToken As System.Windows.Forms.TextBox

#Region "KEY IN COMPORT NUMBER"
    ''' <summary>
    ''' Declare Auto binds to the Unicode or ANSI export to match the platform. The value is copied
    ''' into lpReturnedString, which must have room for at least nSize characters, and the result is
    ''' the number of characters copied, not counting the terminating null. If the section or key is
    ''' missing, lpDefault is copied instead. A lpFileName without a path is looked up in the
    ''' Windows directory.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
       ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
       ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns True on success. Passing Nothing for lpString deletes the key, and passing Nothing
    ''' for lpKeyName deletes the whole section. As with the read function, a bare file name is
    ''' resolved against the Windows directory, not the program's folder.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpAppName As String, _
       ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean
#End Region

End Class
