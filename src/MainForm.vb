Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports ActiveReports.Document
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Friend Class MainForm

#Region "Declarations"
    Private Const Digits As String = "123456789BCDGHIJKLMNPQRSTVWXYZ"

    ''' <summary>
    ''' WithEvents lets Handles clauses receive this project's events; assigning a new project moves
    ''' them to it.
    ''' </summary>
    Private WithEvents MyProject As LengthWiseProject = New LengthWiseProject()

    Private _CurrentDPI As Single

    ' APIs, constants and DLL's needed for pixel to point translation
    Private Const LOGPIXELSX As Integer = 88

    <DllImport("user32.dll", EntryPoint:="GetDC", SetLastError:=True)> Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function 'GetDC

    ''' <summary>
    ''' Every device context taken from GetDC must be released here.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseDC", SetLastError:=True)> Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hdc As IntPtr) As Int32
    End Function 'ReleaseDC

    ''' <summary>
    ''' With LOGPIXELSX this returns pixels per logical inch horizontally.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="GetDeviceCaps")> Private Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Int32) As Int32
    End Function

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
