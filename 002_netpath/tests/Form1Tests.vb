Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A new random folder under the temp path, so each test's files start out empty and apart from
    ''' other tests'.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ' The work folder becomes the current directory, so the bare file names used by Form1 and
        ' by the tests all resolve inside it.
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        ' An empty test.txt lets Form1 start normally; DirectRunShowsErrorAndExits deletes it to
        ' get the direct-run error box instead.
        File.WriteAllText("test.txt", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Moves off the work folder first, so the folder being deleted is not the process's
        ' current directory.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(work, True)
    End Sub

    ' Runs Form1 as the program does; once it shows, act is done on it. The message boxes opened
    ' are answered with the given buttons in turn (the first button of any box past them).
    ' Returns the boxes' titles.
    Private Shared Function Run(act As Action(Of Form1), ParamArray answers As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim answer As New Queue(Of String)(answers)
        ' Bounds the whole run: after 20 seconds the tick ends the message loop, and the assertion
        ' after Application.Run then fails.
        Dim clock = Stopwatch.StartNew()
        Dim form As New Form1()
        Dim last As Form = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while a modal message
        ' box runs its own loop.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                If clock.Elapsed.TotalSeconds > 20 Then Application.Exit()
                ' Takes the newest visible form other than Form1, skipping the box just answered
                ' so a box that is still closing is not answered twice.
                Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot form AndAlso f.Visible AndAlso f IsNot last)
                If box Is Nothing Then Return
                last = box
                seen.Add(box.Text)
                ' With the queue empty, wanted is Nothing, no button text matches it, and the
                ' first button is clicked.
                Dim wanted = If(answer.Count > 0, answer.Dequeue(), Nothing)
                Dim buttons = box.Controls.OfType(Of Button)()
                Dim button = If(buttons.FirstOrDefault(Function(b) b.Text = wanted), buttons.First())
                button.PerformClick()
            End Sub
        ' Runs act only once the form is shown, so its controls exist; a Nothing act just leaves
        ' the form to run on its own.
        AddHandler form.Shown, Sub() act?.Invoke(form)
        timer.Start()
        Application.Run(form)
        timer.Dispose()
        Assert.True(clock.Elapsed.TotalSeconds < 20, "Form1 did not close")
        Return seen
    End Function

    Private Shared Function Box(form As Form1) As TextBox
        ' Controls are looked up by their designer names; the cast fails if the name is not found.
        Return CType(form.Controls("TextBox1"), TextBox)
    End Function

    Private Shared Sub Click(form As Form1, name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub DirectRunShowsErrorAndExits()
        File.Delete("test.txt")

        Assert.Equal({"Netpath.exe - DIRECT RUN ERROR"}, Run(Nothing, "OK"))
    End Sub

    <Fact>
    Public Sub ShowsSavedPathAndItsIcon()
        ' The saved path ends with a line break; the box must show it without one.
        File.WriteAllText("newreal.ini", "C:\pos\" & vbCrLf)
        Dim text As String = Nothing
        Dim form As Form1 = Nothing

        Assert.Empty(Run(Sub(f)
                             text = Box(f).Text
                             form = f
                             f.Close()
                         End Sub))

        Assert.Equal("C:\pos\", text)
        Assert.Equal(New Drawing.Size(16, 16), form.Icon.Size)
    End Sub

    <Fact>
    Public Sub SubmitSavesPathWhereTheRegisterIsAndExits()
        Dim pos = Path.Combine(work, "pos")
        Directory.CreateDirectory(pos)
        File.WriteAllText(Path.Combine(pos, "pos.exe"), "")
        Dim before As String = Nothing

        Assert.Single(Run(Sub(f)
                              before = Box(f).Text
                              ' Forward slashes are typed; the saved file must hold backslashes, a
                              ' trailing backslash and a newline, e.g. C:/x/pos becomes C:\x\pos\
                              ' and a line end.
                              Box(f).Text = pos.Replace("\", "/")
                              Click(f, "Button1")
                          End Sub, "OK"))

        ' No newreal.ini exists yet in the fresh folder, so the box starts empty.
        Assert.Equal("", before)
        Assert.Equal(pos.Replace("/", "\") & "\" & Environment.NewLine, File.ReadAllText("newreal.ini"))
    End Sub

    <Fact>
    Public Sub EnterRefusesPathWithoutRegisterAndClearsTheBox()
        File.WriteAllText("newreal.ini", "earlier")
        Dim after As String = Nothing

        Assert.Single(Run(Sub(f)
                              ' The work folder has no pos.exe, so this path must be refused.
                              Box(f).Text = work
                              ' OnKeyPress is protected, so reflection raises KeyPress on the box
                              ' as a typed Enter (character 13) would.
                              Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                              onKeyPress.Invoke(Box(f), {New KeyPressEventArgs(ChrW(Keys.Enter))})
                              after = Box(f).Text
                              f.Close()
                          End Sub, "OK"))

        Assert.Equal("", after)
        Assert.Equal("earlier", File.ReadAllText("newreal.ini"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheBox()
        Dim after As String = Nothing

        Run(Sub(f)
                Box(f).Text = "C:\pos\"
                Click(f, "Button3")
                after = Box(f).Text
                f.Close()
            End Sub)

        Assert.Equal("", after)
    End Sub

    <Fact>
    Public Sub CancelExitsOnlyOnYes()
        Dim open As Boolean = False

        ' Two warning boxes: the first is answered No and leaves Form1 open, the second Yes closes
        ' it and ends Run.
        Assert.Equal({"WARNING WARNING WARNING", "WARNING WARNING WARNING"},
                     Run(Sub(f)
                             Click(f, "Button2")
                             open = f.Visible
                             Click(f, "Button2")
                         End Sub, "No", "Yes"))

        Assert.True(open)
    End Sub
End Class
