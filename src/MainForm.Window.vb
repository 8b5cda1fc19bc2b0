' Handles the main window's lifecycle. On activation it shows trial status in the status bar. On
' closing it cancels any running calculation, offers to save a dirty project and stores the chosen
' length units. After closing it clears data bindings. It also tracks screen DPI, taken from
' DPI-change messages or read lazily from the device context, and a shared helper maps strings
' character by character through Digits.
Imports System.Management

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub MainForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If IsTimeLocked() = True Then
                Dim LastFiredDay As Date
                ' My.Settings.Info is a day count from 1 Jan 2000.
                LastFiredDay = #1/1/2000#.AddDays(My.Settings.Info)
                If LastFiredDay.Subtract(Today).TotalDays < 30 Then
                    ' For example, a LastFiredDay 10 days before today gives -10, which is under
                    ' 30, so the label shows 20 days remaining.
                    ToolStripStatusLabel1.Text = "Trial Version:" & ((LastFiredDay.Subtract(Today)).TotalDays + 30) & " days remaining"
                Else
                    ToolStripStatusLabel1.Text = "Trial Expired"
                End If
            ElseIf IsTraial() = False Then
                'We've expired
                ToolStripStatusLabel1.Text = "Trial Expired"
            Else
                ToolStripStatusLabel1.Text = ""
            End If
        Catch ex As Exception
            ToolStripStatusLabel1.Text = ""
        End Try
    End Sub

#Region " Close "
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ClearDataBindings()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The running calculation is cancelled before the save prompt, and it stays cancelled even
        ' if the user then aborts the close.
        MyProject.CancelCurrentCalculation()

        'Cancel the Close if the project was not saved
        e.Cancel = Not CheckProjectSaved()

        'Save Last Settings
        Try
            My.Settings.LengthUnits = Me.UnitsCombo.Text
        Catch ex As Exception
        End Try

    End Sub

#End Region

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        ' Message &H2E0 is WM_DPICHANGED; the low word of WParam carries the new horizontal DPI.
        If m.Msg = &H2E0 Then
            _CurrentDPI = Convert.ToInt16(m.WParam.ToInt32() And &HFFFF)
        End If
    End Sub

    Public ReadOnly Property CurrentDPI As Single
        Get
            ' Zero means no DPI is known yet, so the value is read once and cached until a
            ' DPI-change message replaces it.
            If _CurrentDPI = 0 Then
                Try
                    Dim hdc As IntPtr
                    Dim hwnd As IntPtr = Process.GetCurrentProcess().MainWindowHandle
                    hdc = GetDC(hwnd)
                    _CurrentDPI = GetDeviceCaps(hdc, LOGPIXELSX)
                    ReleaseDC(hwnd, hdc)
                Catch ex As Exception
                    ' Where user32/gdi32 are missing, the form's own Graphics gives the DPI.
                    Using g As Graphics = Me.CreateGraphics()
                        _CurrentDPI = g.DpiX
                    End Using
                End Try
            End If
            Return _CurrentDPI
        End Get
    End Property

    Public ReadOnly Property CurrentDPIScale As Single
        Get
            ' The scale is relative to the 96 DPI baseline, so 144 DPI gives 1.5.
            Return CurrentDPI / 96
        End Get
    End Property

    ''' <summary>
    ''' Returns True when closing may go ahead. A clean project passes without a prompt. Choosing
    ''' Yes only allows the close if the save dialog returns OK.
    ''' </summary>
    Private Function CheckProjectSaved() As Boolean
        If MyProject.IsDirty Then
            Select Case MsgBox("You have not saved changes to your current project.  Do you want to save the project now?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Save Project?")
                Case MsgBoxResult.Yes
                    'Save and close
                    If Me.SaveProject() = Windows.Forms.DialogResult.OK Then
                        Return True
                    End If
                    'Don't close
                    Return False
                Case MsgBoxResult.No
                    'Close without saving
                    Return True
                Case MsgBoxResult.Cancel
                    'Cancel Close
                    Return False
            End Select
        Else
            Return True
        End If
    End Function

    Friend Shared Function hsa(ByVal zSTring As String) As String
        Dim x As String
        Dim bObFuscatedTExt As String = ""
        For i = 1 To Len(zSTring)
            x = Asc(Mid(zSTring, i, 1))
            ' The character code modulo Len(Digits), plus one, gives a 1-based index into Digits.
            ' With a 10-character Digits, "A" (65) picks the sixth character.
            x = (x Mod Len(Digits)) + 1
            bObFuscatedTExt &= Mid(Digits, x, 1)
        Next
        Return bObFuscatedTExt
    End Function

    Private Sub MainForm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ShowHelp()
    End Sub
End Class
