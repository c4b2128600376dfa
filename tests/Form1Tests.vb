Imports Digital_History_2006_Class_5_Library

''' <summary>
''' Drives Form1 end to end through the helpers in Lessons, checking lesson listing, page
''' navigation, menu messages, the collapsing menu, Back, hover colours and the repainted gradient.
''' Most tests get a form from ShowForm, which records each page the browser opens into pages, then
''' change the selection or click labels and compare pages and control state. Tests that start the
''' program run the real application loop and reach the form through a timer, since Run blocks until
''' the form closes. Message boxes are caught and closed by MessageOf so the tests never wait on
''' them.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Filled by the Navigated handler that ShowForm attaches, in the order the browser opens
    ''' pages, as paths inside the lesson folder.
    ''' </summary>
    Private ReadOnly pages As New List(Of String)
    Private form As Form1

    Public Sub Dispose() Implements IDisposable.Dispose
        ' form stays Nothing in the tests that start the program through Run, so it is checked
        ' first.
        If form IsNot Nothing Then form.Dispose()
    End Sub

    ' Job 1, started as the program starts.
    <Fact>
    Sub StartListsTheLessonsOnTheGradientUnderTheCaption()
        EnterFolder()
        Dim items As String() = Nothing, picture As Bitmap = Nothing
        ' Run blocks, so this timer fires inside the running message loop, reads the form it
        ' shows, then closes it so that Run returns.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                Dim shown = Application.OpenForms.OfType(Of Form1)().Single()
                items = shown.ListBox1.Items.Cast(Of String)().ToArray()
                picture = Screenshot(shown, New Rectangle(0, 0, 60, 20))
                shown.Close()
            End Sub
        timer.Start()
        Call New Global.Digital_History_2006_Class_5_Library.My.MyApplication().Run(New String() {})
        Assert.Equal(Titles, items)
        AssertNear(Color.LightBlue, picture.GetPixel(0, 0))
        ' Looks for a dark pixel in columns 4 to 59 and rows 7 to 19 of the 60 by 20 capture,
        ' which is taken as caption text over the light gradient.
        Assert.True(Enumerable.Range(4, 56).Any(Function(x) Enumerable.Range(7, 13).Any(Function(y) picture.GetPixel(x, y).R < 100)), "no caption")
    End Sub

    <Fact>
    Sub StartWithoutTheLessonListThrows()
        ' A new empty temporary folder holds no articles.artl, so the start has no lesson list to
        ' read.
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim thrown As Exception = Nothing
        ' An exception on the form's thread arrives here instead of ending the process; ExitThread
        ' lets Run return so the type can be checked.
        Dim handler As Threading.ThreadExceptionEventHandler =
            Sub(sender, e)
                thrown = e.Exception
                Application.ExitThread()
            End Sub
        AddHandler Application.ThreadException, handler
        Try
            Call New Global.Digital_History_2006_Class_5_Library.My.MyApplication().Run(New String() {})
        Finally
            ' Removed in Finally so that a failing Run leaves no handler behind for later tests.
            RemoveHandler Application.ThreadException, handler
        End Try
        Assert.IsType(Of IO.FileNotFoundException)(thrown)
    End Sub

    ' Job 2
    <Fact>
    Sub SelectingALessonOpensItsMainPageAndShowsTheMenu()
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        Assert.Equal({"/data/1/main.html"}, pages)
        Assert.True(form.Panel1.Visible)
        Assert.True(form.Button1.Visible)
        Assert.False(form.Button1.Enabled)
    End Sub

    <Fact>
    Sub ALessonWithoutItsMainPageOrFolderSaysSoAndTheNextGoodOneShowsTheMenu()
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        ' Lesson 3 has a folder without main.html and lesson 4 has no folder at all, giving the
        ' two different messages.
        Assert.Equal("Файлът data/3/main.html не съществува!", MessageOf(Sub() form.ListBox1.SelectedIndex = 2))
        Assert.False(form.Panel1.Visible)
        Assert.False(form.Button1.Visible)
        Assert.Equal("Папката data/4 не съществува!", MessageOf(Sub() form.ListBox1.SelectedIndex = 3))
        Assert.False(form.Button1.Visible)
        form.ListBox1.SelectedIndex = 1
        ' The failed lessons add nothing to pages, so only lessons 1 and 2 appear.
        Assert.Equal({"/data/1/main.html", "/data/2/main.html"}, pages)
        Assert.True(form.Panel1.Visible)
    End Sub

    ' Jobs 3 to 6
    <Theory>
    <InlineData("Label2", "/data/1/adds.html")>
    <InlineData("Label3", "/data/1/pictures/")>
    <InlineData("Label4", "/data/1/videos/")>
    <InlineData("Label5", "/data/1/most.html")>
    Sub AMenuItemOpensItsPage(item As String, page As String)
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        ' Nothing means no message box came up while the click ran.
        Assert.Null(MessageOf(Sub() Click(form.Panel1.Controls(item))))
        Assert.Equal({"/data/1/main.html", page}, pages)
        Assert.True(form.Button1.Enabled)
    End Sub

    <Theory>
    <InlineData("Label2", "Няма допълнителна информация.")>
    <InlineData("Label3", "Няма допълнителни снимки и изображения.")>
    <InlineData("Label4", "Няма допълнителни видео клипове.")>
    <InlineData("Label5", "Няма информация за най-важното от урока.")>
    Sub AMenuItemWithoutItsPageSaysSo(item As String, message As String)
        form = ShowForm(pages)
        ' Lesson 2 has only main.html, so each menu item finds its page or folder missing and
        ' pages keeps just that one entry.
        form.ListBox1.SelectedIndex = 1
        Assert.Equal(message, MessageOf(Sub() Click(form.Panel1.Controls(item))))
        Assert.Equal({"/data/2/main.html"}, pages)
    End Sub

    ' Job 7
    <Fact>
    Sub HideCollapsesTheMenuAndShowOpensItAgain()
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        Click(form.Label6)
        ' Waits up to five seconds for Timer1 to stop before the collapsed size and colour are
        ' checked.
        Pump(Function() Not form.Timer1.Enabled)
        Assert.Equal(24, form.Panel1.Height)
        Assert.Equal(20, form.Panel1.BackColor.A)
        Assert.Equal("Покажи", form.Label6.Text)
        Assert.True(form.Label6.Visible)
        Assert.False(form.Label2.Visible)
        Assert.True(form.Button1.Visible)
        ' Button1 must follow the panel's bottom edge with an 8 pixel gap, whatever the panel's
        ' height.
        Assert.Equal(form.Panel1.Bottom + 8, form.Button1.Top)
        Click(form.Label6)
        Pump(Function() Not form.Timer2.Enabled)
        Assert.Equal(120, form.Panel1.Height)
        Assert.Equal(180, form.Panel1.BackColor.A)
        Assert.Equal("Скрий", form.Label6.Text)
        Assert.True(form.Label2.Visible AndAlso form.Label5.Visible AndAlso form.Button1.Visible)
        Assert.Equal(form.Panel1.Bottom + 8, form.Button1.Top)
    End Sub

    ' Job 8
    <Fact>
    Sub BackGoesBackAPageAndIsDisabledOnTheFirst()
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        Click(form.Label5)
        form.Button1.PerformClick()
        ' Back opens main.html again, so it is recorded as a third navigation.
        Assert.Equal({"/data/1/main.html", "/data/1/most.html", "/data/1/main.html"}, pages)
        Assert.False(form.Button1.Enabled)
    End Sub

    ' Job 9
    <Fact>
    Sub AMenuItemLightsUpUnderTheMouse()
        form = ShowForm(pages)
        form.ListBox1.SelectedIndex = 0
        ' Moves the real cursor so the label gets genuine mouse events; Pump then waits for the
        ' colour to change.
        Cursor.Position = form.Label3.PointToScreen(New Point(5, 5))
        Pump(Function() form.Label3.ForeColor = Color.BlueViolet)
        Assert.Equal(Color.BlueViolet, form.Label3.ForeColor)
        Cursor.Position = form.ListBox1.PointToScreen(New Point(5, 5))
        Pump(Function() form.Label3.ForeColor = Color.MidnightBlue)
        Assert.Equal(Color.MidnightBlue, form.Label3.ForeColor)
    End Sub

    ' Job 10
    <Fact>
    Sub ResizingRepaintsTheGradientToTheNewSize()
        form = ShowForm(pages)
        ' Keeps the enlarged form on screen, because Screenshot copies what the screen shows.
        form.Location = Point.Empty
        form.Size += New Size(200, 100)
        ' The bottom right pixel of the client area, where the gradient is expected near
        ' DodgerBlue.
        Dim corner = Screenshot(form, New Rectangle(form.ClientSize.Width - 1, form.ClientSize.Height - 1, 1, 1))
        AssertNear(Color.DodgerBlue, corner.GetPixel(0, 0))
    End Sub
End Class
