''' <summary>
''' Shows a full-screen notice over a still capture of the primary screen when the first argument
''' starts with "alwstart". Load sizes the form, captures the screen, logs through a helper program
''' and loads a sound. The wait_to_mk_op timer then sets full opacity and plays the sound once.
''' Escape, Button1 or wait_to_close each dispose the form.
''' </summary>
Public Class Form1
    Dim bmpScreenShot As Bitmap
    Dim gfxScreenshot As Graphics
    Public media As New System.Media.SoundPlayer

    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Opacity = 0
            Me.Dispose()
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing first argument throws on the next line and jumps to Quit, so the form closes
        ' without showing.
        On Error GoTo Quit
        ' Compares the first eight characters. For example, "alwstartNo access" matches, and the
        ' text from character 9 onward ("No access") becomes the message. Any other argument falls
        ' through to Quit.
        If Mid(My.Application.CommandLineArgs(0), 1, 8) = "alwstart" Then
            Me.Top = 0
            Me.Left = 0
            Me.Width = Screen.PrimaryScreen.Bounds.Width
            Me.Height = Screen.PrimaryScreen.Bounds.Height
            bmpScreenShot = New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
            gfxScreenshot = Graphics.FromImage(bmpScreenShot)
            gfxScreenshot.CopyFromScreen(New Point(0, 0), New Point(0, 0), New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height))
            ' Only the Graphics is released; the bitmap stays alive as the form's background.
            gfxScreenshot.Dispose()
            ' Vertical centring uses the working-area height, while horizontal centring uses the
            ' form width.
            infoshow.Top = (My.Computer.Screen.WorkingArea.Height - infoshow.Height) / 2
            infoshow.Left = (Me.Width - infoshow.Width) / 2
            Me.BackgroundImage = bmpScreenShot
            info.Text = Mid(My.Application.CommandLineArgs(0), 9)
            System.Diagnostics.Process.Start(Application.StartupPath & "\eventlogsmgr.exe", Application.ProductName & "软件控制提示（" & info.Text & ")")
            media.Stream = My.Resources.media.CtrlMedia
            Exit Sub
        End If
Quit:
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Opacity = 0
        Me.Dispose()
    End Sub

    Private Sub wait_to_mk_op_Tick(sender As Object, e As EventArgs) Handles wait_to_mk_op.Tick
        Me.Opacity = 1
        media.Play()
        ' Disabling the timer keeps later ticks from replaying the sound.
        wait_to_mk_op.Enabled = False
    End Sub

    Private Sub wait_to_close_Tick(sender As Object, e As EventArgs) Handles wait_to_close.Tick
        Me.Opacity = 0
        Me.Dispose()
    End Sub
End Class
