''' <summary>
''' Lists lessons read from a text file and shows each selected lesson's HTML pages, picture folder
''' and video folder in an embedded browser. Selecting a list item sets currentdir, which the
''' link-label click handlers then reuse to build every path. A lavender link panel collapses and
''' expands through two timers that step its height and alpha, and Label6 chooses which timer runs
''' using the panel's Tag. Button1 steps back through the browser history, and the gradient
''' background is redrawn on every paint and resize.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Relative lesson folder such as "data/3", set only when a list item is selected; every link
    ''' label builds its path from it.
    ''' </summary>
    Dim currentdir As String
    Dim g As Graphics

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        ' Tag records whether the panel is open; each branch stops the opposite timer so the two
        ' animations never change height and alpha at once.
        If Panel1.Tag = "Open" Then
            Timer1.Start()
            Timer2.Stop()
            Label6.Text = "Покажи"
            Panel1.Tag = "Close"
        Else
            Timer1.Stop()
            Timer2.Start()
            Label6.Text = "Скрий"
            Panel1.Tag = "Open"
        End If
    End Sub

    ''' <summary>
    ''' Starting from 120 px and alpha 180, each tick takes 12 px and 20 alpha: 108/160, 96/140 …
    ''' 24/20 after eight ticks, and the ninth tick lands in the Else branch and stops.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The links are hidden for the whole collapse so they never show over the shrinking panel.
        Label6.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Button1.Visible = False

        If Panel1.Height > 24 Then
            If Panel1.BackColor.A > 20 Then
                Panel1.Height -= 12
                ' Keeps the back button 8 px below the panel's moving bottom edge.
                Button1.Top = Panel1.Top + Panel1.Height + 8
                Panel1.BackColor = Color.FromArgb(Panel1.BackColor.A - 20, Drawing.Color.Lavender)
            End If
        Else
            Button1.Visible = True
            Button1.Top = Panel1.Top + Panel1.Height + 8
            Label6.Visible = True
            Timer1.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Reverses the collapse: from 24/20 the panel grows by 12 px and 20 alpha per tick, reaching
    ''' 120/180 after eight ticks, and the next tick finishes.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Button1.Visible = False
        Label6.Visible = False

        If Panel1.Height < 120 Then
            If Panel1.BackColor.A < 180 Then
                Panel1.Height += 12
                Panel1.BackColor = Color.FromArgb(Panel1.BackColor.A + 20, Drawing.Color.Lavender)
            End If
        Else
            ' Pins alpha at exactly 180, the value the collapse timer counts down from.
            Panel1.BackColor = Color.FromArgb(180, Drawing.Color.Lavender)
            Label6.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label5.Visible = True
            Button1.Visible = True
            Button1.Top = Panel1.Top + Panel1.Height + 8
            Timer2.Stop()
        End If
    End Sub

    Private Sub Label6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.MouseEnter, Label5.MouseEnter, Label4.MouseEnter, Label3.MouseEnter, Label2.MouseEnter
        ' One handler serves all five labels; sender is Object, so ForeColor is set through late
        ' binding.
        sender.ForeColor = Color.BlueViolet
    End Sub

    Private Sub Label6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.MouseLeave, Label5.MouseLeave, Label4.MouseLeave, Label3.MouseLeave, Label2.MouseLeave
        sender.ForeColor = Color.MidnightBlue
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each line of the file becomes one item, and item order maps to folder numbers: the first
        ' line opens data/1.
        ListBox1.Items.AddRange(System.IO.File.ReadAllLines("articles.artl"))
        Dim lgb As Drawing2D.LinearGradientBrush
        ' The gradient is also painted here once; Form1_Paint redraws the same gradient on every
        ' later repaint.
        Dim MyGraphics As Graphics = Me.CreateGraphics
        lgb = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, Me.Height), _
        Color.LightBlue, Color.DodgerBlue)
        MyGraphics.Clear(Me.BackColor)
        MyGraphics.FillRectangle(lgb, 0, 0, Me.Width, Me.Height)
        lgb.Dispose()
        MyGraphics.Dispose()
        ListBox1.ForeColor = Color.FromArgb(160, Drawing.Color.MidnightBlue)
        ' The panel starts fully open at 120 px and alpha 180, the values the animations expect,
        ' whatever size the form's font scaling gave it.
        Panel1.BackColor = Drawing.Color.FromArgb(180, Panel1.BackColor)
        Panel1.Height = 120
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim hasSelection As Boolean = True
        Try
            ' SelectedItem is Nothing when the selection is cleared, so ToString throws and the
            ' catch flags that there is no selection.
            ListBox1.SelectedItem.ToString()
        Catch ex As NullReferenceException
            hasSelection = False
        End Try

        If hasSelection Then
            ' The zero-based index is shifted by one, so index 0 gives "data/1".
            currentdir = "data/" & ListBox1.SelectedIndex + 1
            If System.IO.Directory.Exists(currentdir) Then
                If System.IO.File.Exists(currentdir & "/main.html") Then
                    ' CurDir() turns the relative folder into a full path, so lessons are found
                    ' relative to the working directory.
                    WebBrowser1.Navigate(CurDir() & "/" & currentdir & "/main.html")
                    Button1.Visible = True
                    ' Navigation finishes later, so this is only an early guess;
                    ' WebBrowser1_Navigated sets Button1 again once the page arrives.
                    If WebBrowser1.CanGoBack Then
                        Button1.Enabled = True
                    Else
                        Button1.Enabled = False
                    End If
                    Panel1.Show()
                Else
                    MessageBox.Show("Файлът " & currentdir & "/main.html не съществува!")
                    Button1.Visible = False
                    ' With no main page the link panel is hidden, since its links would point into
                    ' an incomplete lesson.
                    Panel1.Hide()
                End If
            Else
                MessageBox.Show("Папката " & currentdir & " не съществува!")
                Button1.Visible = False
            End If
        End If
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Uses whichever lesson was selected last; each extra page is optional and a missing one
        ' only shows a message.
        If System.IO.File.Exists(currentdir & "/adds.html") Then
            WebBrowser1.Navigate(CurDir() & "/" & currentdir & "/adds.html")
        Else
            MessageBox.Show("Няма допълнителна информация.")
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        If System.IO.Directory.Exists(currentdir & "/pictures/") Then
            ' The browser is pointed at the folder itself rather than at a page inside it.
            WebBrowser1.Navigate(CurDir() & "/" & currentdir & "/pictures/")
        Else
            MessageBox.Show("Няма допълнителни снимки и изображения.")
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        If System.IO.Directory.Exists(currentdir & "/videos/") Then
            WebBrowser1.Navigate(CurDir() & "/" & currentdir & "/videos/")
        Else
            MessageBox.Show("Няма допълнителни видео клипове.")
        End If
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        If System.IO.File.Exists(currentdir & "/most.html") Then
            WebBrowser1.Navigate(CurDir() & "/" & currentdir & "/most.html")
        Else
            MessageBox.Show("Няма информация за най-важното от урока.")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' After stepping back, the button is disabled once the history has no earlier entry.
        WebBrowser1.GoBack()
        If WebBrowser1.CanGoBack Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Runs after every navigation, including links followed inside a page, so Button1 always
        ' follows the browser's history.
        If WebBrowser1.CanGoBack Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The gradient runs diagonally from the top-left corner to the bottom-right corner of the
        ' form's outer size, and the caption is drawn above the list at (4, 7).
        e.Graphics.Clear(Me.BackColor)
        Dim lgb As Drawing2D.LinearGradientBrush
        lgb = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, Me.Height), _
        Color.LightBlue, Color.DodgerBlue)
        e.Graphics.FillRectangle(lgb, 0, 0, Me.Width, Me.Height)

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim captionFont As New Drawing.Font("Arial", 9, Drawing.FontStyle.Regular)
        e.Graphics.DrawString("Уроци:", captionFont, Drawing.Brushes.MidnightBlue, 4, 7)
        ' The font and brush are created anew on each paint and released here.
        captionFont.Dispose()
        lgb.Dispose()
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Forces a full repaint so the diagonal gradient stretches to the new size instead of
        ' being painted only into the newly exposed area.
        Me.Refresh()
    End Sub
End Class
