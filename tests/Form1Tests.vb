Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Form1 as the program starts it, in a folder of its own with a copy of the shipped DATA1.mdb.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random temporary folder per test class instance means one test's database writes and
    ''' pages never reach another test.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own Form1 as
    ''' well as its own folder.
    ''' </summary>
    Private ReadOnly Main As New Form1

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' The forms open DATA1.mdb by a relative Data Source and Page writes its files by bare
        ' name, so both land in this folder once it is the current directory.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DATA1.mdb"), Path.Combine(Folder, "DATA1.mdb"))
        ' The current directory is process-wide, which is why the assembly turns parallel test
        ' runs off.
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub SidePanelHidesAndComesBackAndFollowsTheHeight()
        Main.Show()
        Main.Button1.PerformClick()
        Assert.False(Main.SP.Visible)
        Assert.True(Main.CP.Visible)
        Main.Button7.PerformClick()
        Assert.True(Main.SP.Visible)
        Assert.False(Main.CP.Visible)
        ' The height check runs after Button7, so it covers the state in which SP is visible
        ' again.
        Main.Height = 600
        Assert.Equal(600, Main.SP.Height)
    End Sub

    <Fact>
    Public Sub ListsTheSavedWebsites()
        AddWebsites("http://one.example/", "http://two.example/")
        Main.Show()
        Assert.Equal({"( 0 )http://one.example/", "( 1 )http://two.example/"}, Main.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AddNewWebsiteAddsToTheEndOfTheList()
        AddWebsites("http://one.example/")
        Main.Show()
        ' The handler has to be armed before Button4 is clicked, because that click shows the
        ' dialog modally and does not return until the dialog closes.
        OnDialog(Of newwebsite)(Sub(dialog)
                                    dialog.TextBox1.Text = "http://two.example/"
                                    dialog.Button1.PerformClick()
                                End Sub)
        Main.Button4.PerformClick()
        Assert.Equal({"( 0 )http://one.example/", "( 1 )http://two.example/"}, Main.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub EditMyDataSavesTheRowThatGetDataReads()
        Main.Show()
        OnDialog(Of MyData)(Sub(dialog)
                                ' The test edits the bound DataTable, not a grid cell; MyData's
                                ' save reads row 0 of that same table, so the value still reaches
                                ' the database.
                                CType(dialog.DataGridView1.DataSource, DataTable).Rows(0)("Email") = "ann@example.org"
                                dialog.Button1.PerformClick()
                            End Sub)
        Main.Button2.PerformClick()
        ' GET_DATA is called afresh here, so the value is read back from the file, not from the
        ' dialog's table.
        Assert.Equal("ann@example.org", Main.GET_DATA().Rows(0)("Email"))
    End Sub

    <Fact>
    Public Sub GetDataOnAMissingFileShowsTheErrorAndReturnsAnEmptyTable()
        ' With the file gone, opening a connection fails instead of creating an empty database, so
        ' GET_DATA has to show its error in a modal window.
        File.Delete("DATA1.mdb")
        Dim shown As Boolean
        ' Of Form matches any modal form, so whatever window the failure opens first is the one
        ' closed.
        OnDialog(Of Form)(Sub(box)
                              shown = True
                              box.Close()
                          End Sub)
        Assert.Equal(0, Main.GET_DATA().Rows.Count)
        Assert.True(shown)
        Assert.False(File.Exists("DATA1.mdb"))
    End Sub

    <Fact>
    Public Sub AClickOnAWebsiteOpensItAndFillsItsFields()
        Dim url As String = OpenFormPage()
        Assert.Equal(url, Main.URL.Text)
        Assert.StartsWith(url, Main.Text)
        ' The inputs trace the matching: name, email, id=username, phone and pass take Name,
        ' Email, Uname, Phone and Password; the hidden title keeps "kept" though "title!" was
        ' saved, and only the textarea not marked readonly gets a value.
        Assert.Equal({"name!", "email!", "uname!", "phone!", "password!", "kept"}, Values("input"))
        Assert.Equal({"description!", ""}, Values("textarea"))
        ' No connection to DATA1.mdb is left open by the fill.
        Assert.DoesNotContain(Directory.GetFiles("/proc/self/fd"), Function(fd) Mono.Unix.UnixPath.TryReadLink(fd) = Path.Combine(Folder, "DATA1.mdb"))
        ' A page still loading after 33 ticks is filled once it is done.
        Main.WebBrowser1.Document.GetElementsByTagName("input")(0).SetAttribute("value", "")
        Main.ProgressBar1.Value = 99
        Main.Timer1.Enabled = True
        ' Because the first input was cleared above, it can only read "name!" again through a new
        ' fill.
        Assert.True(WaitFor(Function() Values("input")(0) = "name!"))
    End Sub

    <Fact>
    Public Sub RefillDataFillsThePageAgain()
        OpenFormPage()
        ' Waiting for the timer to stop keeps its own fill from overwriting the hand edit, so the
        ' next check proves the menu item did the refill.
        Assert.True(WaitFor(Function() Not Main.Timer1.Enabled))
        Main.WebBrowser1.Document.GetElementsByTagName("input")(0).SetAttribute("value", "changed by hand")
        Main.RefillDataToolStripMenuItem.PerformClick()
        ' There is no wait here, so the refill must be done by the time PerformClick returns.
        Assert.Equal("name!", Values("input")(0))
    End Sub

    <Fact>
    Public Sub GoOpensATypedAddressAndBackAndForwardMoveBetweenPages()
        Dim first As String = Page("first.html", ""), second As String = Page("second.html", "")
        Main.Show()
        For Each url As String In {first, second}
            Main.URL.Text = url
            Main.Button3.PerformClick()
            ' Navigation finishes asynchronously, so the test waits until the document exists and
            ' the browser's Url is the address typed.
            Assert.True(WaitFor(Function() Main.WebBrowser1.Document IsNot Nothing AndAlso Main.WebBrowser1.Url.ToString = url))
        Next
        Main.btnBack.PerformClick()
        Assert.True(WaitFor(Function() Main.WebBrowser1.Document IsNot Nothing AndAlso Main.URL.Text = first))
        Main.btnForword.PerformClick()
        Assert.True(WaitFor(Function() Main.WebBrowser1.Document IsNot Nothing AndAlso Main.URL.Text = second))
    End Sub

    <Fact>
    Public Sub AboutAndHelpOpenFromTheirButtonsAndMenuAndClose()
        Main.Show()
        Dim shown As New List(Of String)
        ' Each opener gets its own OnDialog armed just before it, since each click blocks until
        ' its dialog's Button1 closes it; the expected list shows Button6 and the menu item both
        ' open Help.
        For Each open As Action In {Sub() Main.Button5.PerformClick(), Sub() Main.Button6.PerformClick(), Sub() Main.HowItWorkToolStripMenuItem.PerformClick()}
            OnDialog(Of Form)(Sub(dialog)
                                  shown.Add(dialog.Name)
                                  ' The dialog is only known as a Form, so its button is found by
                                  ' its control name.
                                  CType(dialog.Controls("Button1"), Button).PerformClick()
                              End Sub)
            open()
        Next
        Assert.Equal({"About", "Help", "Help"}, shown)
    End Sub

    <Fact>
    Public Sub IsContainAndOnOfThemWorkAsWritten()
        ' Every keyword appears in "YourMobileNo" only with a capital M, if at all, so True shows
        ' that the match ignores case.
        Assert.True(Main.is_contain("phone$mobile$pho$mob", "YourMobileNo"))
        Assert.False(Main.is_contain("name$nam", "city"))
        ' onOfThem gives its first argument unless that is Nothing, then the second, and "N" when
        ' both are Nothing.
        Assert.Equal("id", Main.onOfThem(Nothing, "id"))
        Assert.Equal("name", Main.onOfThem("name", "id"))
        Assert.Equal("N", Main.onOfThem(Nothing, Nothing))
    End Sub

    ' Saves the user's data, each field as its lower-case name and "!", and opens a page of fields from the list.
    Private Function OpenFormPage() As String
        Dim dialog As New MyData
        dialog.Show()
        Dim table As DataTable = CType(dialog.DataGridView1.DataSource, DataTable)
        For Each column As DataColumn In table.Columns
            ' Every column gets its lower-case name and "!", so Uname is saved as "uname!", which
            ' the fill tests then look for in the page.
            table.Rows(0)(column) = column.ColumnName.ToLower & "!"
        Next
        dialog.Button1.PerformClick()
        ' The fields mix matching by name and by id, a hidden input and a readonly textarea, to
        ' cover the cases checked in the tests above.
        Dim url As String = Page("form.html", "<input type=text name=name><input type=text name=email><input type=text id=username>" &
            "<input type=text name=phone><input type=password name=pass><input type=hidden name=title value=kept>" &
            "<textarea name=description></textarea><textarea name=about readonly=readonly></textarea>")
        AddWebsites(url)
        Main.Show()
        ' Selecting the first list entry opens it in the browser, as the checks on URL.Text and
        ' the fields rely on.
        Main.ListBox1.SelectedIndex = 0
        ' The result is ignored; callers make their own checks, and a timeout leaves the first
        ' input empty for them to fail on.
        WaitFor(Function() Main.WebBrowser1.Document IsNot Nothing AndAlso Values("input")(0) <> "")
        Return url
    End Function

    Private Function Values(ByVal tag As String) As String()
        Return Main.WebBrowser1.Document.GetElementsByTagName(tag).Cast(Of HtmlElement)().Select(Function(e) e.GetAttribute("value")).ToArray()
    End Function

    Private Function Page(ByVal name As String, ByVal fields As String) As String
        File.WriteAllText(name, "<html><body><form>" & fields & "</form></body></html>")
        Return New Uri(Path.Combine(Folder, name)).AbsoluteUri
    End Function

    Private Sub AddWebsites(ByVal ParamArray urls() As String)
        For Each url As String In urls
            Dim dialog As New newwebsite
            dialog.Show()
            dialog.TextBox1.Text = url
            ' The dialog is shown without being modal, so PerformClick returns once the insert is
            ' done and the dialog has closed itself.
            dialog.Button1.PerformClick()
        Next
    End Sub

    ' Does the action on the next modal dialog, from inside its loop.
    Private Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        ' A WinForms timer ticks on the UI thread, and a modal dialog's own message loop keeps
        ' those ticks running while the click that opened it is still blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Only a modal form of type T counts, so Main and any dialog
                                   ' shown without being modal are passed over.
                                   Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   ' The timer is disposed before the action runs, so it acts only
                                   ' once, even if the action opens another dialog.
                                   timer.Dispose()
                                   action(dialog)
                               End Sub
        timer.Start()
    End Sub

    Private Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(10)
        Do Until condition()
            If Now > until Then Return False
            ' The tests run on the UI thread, so DoEvents is what lets posted page loads and timer
            ' ticks run while this loop waits, for at most ten seconds.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function
End Class
