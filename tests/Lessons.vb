Imports System.Reflection
Imports Digital_History_2006_Class_5_Library

' Windows Forms runs on one thread at a time here.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the program's Form1 in a working folder of four lessons: 1 has every page and folder, 2 only
' its main.html, 3 a folder without main.html, and 4 no folder at all.
Module Lessons
    Public ReadOnly Titles As String() = {"Урок 1", "Урок 2", "Урок 3", "Урок 4"}
    Private folder As String

    Sub EnterFolder()
        If folder Is Nothing Then
            folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
            IO.Directory.CreateDirectory(folder & "/data/1/pictures")
            IO.Directory.CreateDirectory(folder & "/data/1/videos")
            IO.Directory.CreateDirectory(folder & "/data/2")
            IO.Directory.CreateDirectory(folder & "/data/3")
            IO.File.WriteAllLines(folder & "/articles.artl", Titles)
            For Each page In {"1/main.html", "1/adds.html", "1/most.html", "2/main.html"}
                IO.File.WriteAllText(folder & "/data/" & page, page)
            Next
        End If
        Environment.CurrentDirectory = folder
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
    End Sub

    ' Shows a Form1 whose browser adds each page it opens to pages, as a path inside the folder.
    Function ShowForm(pages As List(Of String)) As Form1
        EnterFolder()
        Dim form As New Form1()
        AddHandler form.WebBrowser1.Navigated, Sub(sender, e) pages.Add(e.Url.LocalPath.Substring(folder.Length))
        form.Show()
        Pump()
        Return form
    End Function

    ' Handles events until done says so, or for a moment when there is no done.
    Sub Pump(Optional done As Func(Of Boolean) = Nothing)
        Dim deadline = DateTime.Now.AddSeconds(If(done Is Nothing, 0.3, 5))
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop Until DateTime.Now > deadline OrElse (done IsNot Nothing AndAlso done())
    End Sub

    Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' Runs action, closing the message box that it shows; returns the box's text, or Nothing if none came.
    Function MessageOf(action As Action) As String
        Dim text As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return text
    End Function

    ' What the screen shows of an area of the form's client area.
    Function Screenshot(form As Form, area As Rectangle) As Bitmap
        Pump()
        Dim picture As New Bitmap(area.Width, area.Height)
        Using g = Graphics.FromImage(picture)
            g.CopyFromScreen(form.PointToScreen(area.Location), Point.Empty, area.Size)
        End Using
        Return picture
    End Function

    Sub AssertNear(expected As Color, actual As Color)
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) < 24 AndAlso Math.Abs(CInt(expected.G) - actual.G) < 24 AndAlso
                    Math.Abs(CInt(expected.B) - actual.B) < 24, actual.ToString() & " is not near " & expected.ToString())
    End Sub
End Module
