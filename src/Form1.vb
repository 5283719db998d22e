Imports System.Data.OleDb
Public Class Form1
    ''' <summary>
    ''' Each entry holds alternative name fragments separated by "$", in the form is_contain
    ''' expects. For example, "email$mal$em$mil" matches any field name containing "email", "mal",
    ''' "em" or "mil".
    ''' </summary>
    Dim keywords() As String = {"name$nam", "email$mal$em$mil", "phone$mobile$pho$mob", "url$rl", "keyword$key$words$word", "title$titl$ti", "Description$desc"}
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Fills textarea elements on the loaded page from a fresh GET_DATA table. Each element's Name,
    ''' or its Id when Name is empty, goes to SetValue1, which picks the column. Any exception is
    ''' swallowed, such as no document being loaded or an empty table. That lets the following fill
    ''' steps still run.
    ''' </summary>
    Public Sub FillAreas()
        Try

            Dim x As HtmlElementCollection
            Dim dt As DataTable = GET_DATA()
            x = WebBrowser1.Document.GetElementsByTagName("textarea")

            For i As Integer = 0 To x.Count - 1
                If i <= x.Count - 1 Then
                    ' Name is preferred, so an element that has only an id can still be matched by
                    ' its id.
                    If x(i).Name = "" Then
                        SetValue1(x(i), x(i).Id, dt)
                    Else
                        SetValue1(x(i), x(i).Name, dt)
                    End If
                End If

            Next
        Catch ex As Exception


        End Try

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This halts any page load still in progress as the form closes, and ignores any error it
        ' raises.
        Try
            WebBrowser1.Stop()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends every url from the urls table in DATA1.mdb to ListBox1 as "( i )" followed by the
    ''' url, where i is the zero-based row index. It does not clear the list first, so callers that
    ''' reload it clear it themselves. Any failure shows the message box and leaves the list as it
    ''' was.
    ''' </summary>
    Public Sub fill_websites()
        Try
            Dim con As New OleDbConnection
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=DATA1.mdb;Persist Security Info=False"
            Dim com As New OleDbCommand
            com.Connection = con
            com.CommandText = "select url from urls"

            Dim da As New OleDbDataAdapter
            da.SelectCommand = com
            Dim dt As New DataTable
            If con.State = ConnectionState.Closed = False Then con.Close()
            con.Open()
            ' Closing in Finally releases the connection even when Fill throws; the outer Catch
            ' then reports the error.
            Try
                da.Fill(dt)
            Finally
                con.Close()
            End Try
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The "( i )" prefix must stay in step with the parsing in
                ' ListBox1_SelectedIndexChanged, which strips it to recover the url.
                ListBox1.Items.Add("( " & i & " )" & dt.Rows(i)("url"))

            Next
        Catch ex As Exception
            MessageBox.Show("Error in DATA.mdb file !!")
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.fill_websites()

    End Sub

    ''' <summary>
    ''' Resets the progress bar and enables Timer1 before navigating, so Timer1_Tick can autofill
    ''' once the page reports "Done".
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            Timer1.Enabled = True
            ProgressBar1.Value = 0
            ' Searches for ")" only in the first 10 characters. For "( 12 )" plus a url, i is 5
            ' and Remove(0, 6) leaves the bare url. If no ")" falls in that range, i is -1 and
            ' nothing is removed. An item shorter than 10 characters makes IndexOf throw, which
            ' the Catch swallows.
            Dim i As Integer = ListBox1.SelectedItem.ToString.IndexOf(")", 0, 10)
            WebBrowser1.Navigate(ListBox1.SelectedItem.ToString.Remove(0, i + 1))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns s1 unless it is Nothing, then s2, then "N" when both are Nothing. An empty string
    ''' counts as a value, not as Nothing.
    ''' </summary>
    Public Function onOfThem(ByVal s1 As String, ByVal s2 As String) As String
        If s1 Is Nothing Then
            If s2 Is Nothing Then
                Return "N"
            Else
                Return s2

            End If
        Else
            Return s1

        End If
    End Function

    ''' <summary>
    ''' Text matching is case-insensitive through ToLower, and both branches skip fields whose
    ''' readonly attribute is "readonly" or "True". Names with "desc" or "text" but not "meta" get
    ''' Description. Other names with "key", "word" or "meta" get KeyWords, so "metaDescription"
    ''' receives KeyWords. Only row 0 is read, so an empty table throws to the caller.
    ''' </summary>
    Public Sub SetValue1(ByVal x As HtmlElement, ByVal ID As String, ByVal dt As DataTable)
        If (ID.ToLower.Contains("desc") Or ID.ToLower.Contains("text")) And ID.ToLower.Contains("meta") = False And x.GetAttribute("readonly") <> "readonly" And x.GetAttribute("readonly") <> "True" Then
            x.SetAttribute("value", dt.Rows(0)("Description"))
        Else

            If (ID.ToLower.Contains("key") Or ID.ToLower.Contains("word") Or ID.ToLower.Contains("meta")) And x.GetAttribute("readonly") <> "readonly" And x.GetAttribute("readonly") <> "True" Then
                x.SetAttribute("value", dt.Rows(0)("KeyWords"))
            Else

            End If

        End If
       
    End Sub
    ''' <summary>
    ''' Writes row 0's Password into every input whose type attribute is "password". There is no Try
    ''' here, so a missing document or an empty table throws; each caller shown wraps it in Try.
    ''' </summary>
    Public Sub fill_Pass()
        Dim dt As DataTable = GET_DATA()
        Dim x As HtmlElementCollection
        x = WebBrowser1.Document.GetElementsByTagName("input")
        For Each ele As HtmlElement In x
            If ele.GetAttribute("type") = "password" Then
                ele.SetAttribute("value", dt.Rows(0)("Password"))

            End If
        Next
    End Sub
    ''' <summary>
    ''' The tests run in order and the first match returns, so order decides the column. "username"
    ''' skips the first test because it contains "user", then matches the third and gets Uname.
    ''' "emailname" gets Name, because "name" is tested before "email". Errors, including an empty
    ''' table, are swallowed.
    ''' </summary>
    Public Sub SetValue(ByVal x As HtmlElement, ByVal ID As String, ByVal dt As DataTable)
        Try
            If ID.ToLower.Contains("name") And ID.ToLower.Contains("user") = False Then
                x.SetAttribute("value", dt.Rows(0)("Name"))
                Return
            End If
            ' Names containing both "url" and "rec" skip the URL column and fall through to the
            ' later tests.
            If ID.ToLower.Contains("url") And ID.ToLower.Contains("rec") = False Then
                x.SetAttribute("value", dt.Rows(0)("URL"))
                Return
            End If

            If ID.ToLower.Contains("user") Or ID.ToLower.Contains("login") Then
                x.SetAttribute("value", dt.Rows(0)("Uname"))
                Return
            End If
            If ID.ToLower.Contains("title") Then
                x.SetAttribute("value", dt.Rows(0)("Title"))
                Return
            End If

            If ID.ToLower.Contains("email") Then
                x.SetAttribute("value", dt.Rows(0)("Email"))
                Return
            End If
            ' Both "mobile" and "phone" map to the single Phone column.
            If ID.ToLower.Contains("mobile") Then
                x.SetAttribute("value", dt.Rows(0)("Phone"))
                Return
            End If
            If ID.ToLower.Contains("phone") Then
                x.SetAttribute("value", dt.Rows(0)("Phone"))
                Return
            End If
            If ID.ToLower.Contains("key") Then
                x.SetAttribute("value", dt.Rows(0)("KeyWords"))
                Return
            End If
            If ID.ToLower.Contains("word") Then
                x.SetAttribute("value", dt.Rows(0)("KeyWords"))
                Return
            End If
            
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only inputs whose type attribute is "text" or "textarea" are passed to SetValue, so password
    ''' inputs are left to fill_Pass. Real textarea elements are a different tag and are handled by
    ''' FillAreas.
    ''' </summary>
    Public Sub fill_data()
        Try
            Dim dt As DataTable = GET_DATA()
            Dim x As HtmlElementCollection
            x = WebBrowser1.Document.GetElementsByTagName("input")
            For i As Integer = 0 To x.Count - 1
                If i <= x.Count - 1 Then
                    If x(i).GetAttribute("type") = "text" Or x(i).GetAttribute("type") = "textarea" Then
                        If x(i).Name = "" Then
                            SetValue(x(i), x(i).Id, dt)
                        Else
                            SetValue(x(i), x(i).Name, dt)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This has no Handles clause; Button1.Click is handled by Button1_Click_1. The fill sequence
    ''' runs text inputs, then textareas, then passwords, each twice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fill_data()
            fill_data()
            FillAreas()
            FillAreas()
            fill_Pass()
            fill_Pass()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens MyData modally. Every fill method rereads mydata through GET_DATA, so saved edits
    ''' apply on the next fill.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim x As New MyData
            x.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Splits str at each "$" and returns True when the lowercased c contains any piece. For
    ''' example, "email$mal" with "userEmail" is True. An empty piece, such as one from a trailing
    ''' "$", always matches because Contains("") is True.
    ''' </summary>
    Public Function is_contain(ByVal str As String, ByVal c As String) As Boolean

        For Each s As String In str.Split("$")
            If c.ToLower.Contains(s.ToLower) Then
                Return True

            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Loads every row and column of mydata from the relative path DATA1.mdb. On any failure it
    ''' shows the message and returns an empty DataTable, so callers that read Rows(0) then throw
    ''' inside their own Try.
    ''' </summary>
    Public Function GET_DATA() As DataTable
        Try

            Dim con As New OleDbConnection
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=DATA1.mdb;Persist Security Info=False"
            Dim com As New OleDbCommand
            com.Connection = con
            com.CommandText = "select * from mydata"

            Dim da As New OleDbDataAdapter

            da.SelectCommand = com
            Dim dt As New DataTable
            If con.State = ConnectionState.Closed = False Then con.Close()
            con.Open()
            Try
                da.Fill(dt)
            Finally
                con.Close()
            End Try

            Return dt
        Catch ex As Exception
            MessageBox.Show("Error in DATA.mdb file !!")
            Return New DataTable
        End Try


    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Each tick adds 3, capped at Maximum. With a Maximum of 100 starting from 0, tick 34
            ' reaches 100 and the next tick disables the timer. If the page never reports "Done"
            ' before then, no autofill happens from the timer.
            If ProgressBar1.Value < ProgressBar1.Maximum Then
                ProgressBar1.Value = Math.Min(ProgressBar1.Value + 3, ProgressBar1.Maximum)
                ProgressBar1.Visible = True
            Else

                Timer1.Enabled = False
            End If
            ' Filling happens only when the status text is exactly "Done". Forcing Value to
            ' Maximum makes the next tick disable the timer. That next tick still checks "Done"
            ' too, so the fill usually runs on two consecutive ticks.
            If WebBrowser1.StatusText = "Done" Then
                ProgressBar1.Visible = False
                ProgressBar1.Value = ProgressBar1.Maximum
                Try
                    fill_data()
                    fill_data()
                    FillAreas()
                    FillAreas()

                    fill_Pass()
                    fill_Pass()
                Catch ex As Exception

                End Try


            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub WebBrowser1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.LocationChanged

    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated

    End Sub

    ''' <summary>
    ''' Every navigation, including link clicks inside the page, restarts the timer and bar so each
    ''' new page is autofilled. Both are set before the title line, so if WebBrowser1.Url is Nothing
    ''' and ToString throws, the restart has already happened.
    ''' </summary>
    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        Try
            URL.Text = e.Url.ToString()
            Timer1.Enabled = True
            ProgressBar1.Value = 0
            Me.Text = WebBrowser1.Url.ToString + "          ...." & WebBrowser1.StatusText
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the side panel SP as tall as the form.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            SP.Height = Me.Height

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            WebBrowser1.Navigate(URL.Text)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The list is cleared before fill_websites, because fill_websites only appends rows to it.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try

            Dim x As New newwebsite
            x.ShowDialog()
            ListBox1.Items.Clear()
            fill_websites()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim x As New About
        x.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim x As New Help
        x.ShowDialog()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub btnForword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForword.Click
        WebBrowser1.GoForward()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        WebBrowser1.Stop()
    End Sub

    ''' <summary>
    ''' Hides SP, shows CP at (3, 250), and gives the browser panel the whole form size at SP's
    ''' former location.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CP.Visible = True
        SP.Visible = False
        CP.Location = New Point(3, 250)
        Panel2.Size = New Size(Me.Width, Me.Height)
        WebBrowser1.Size = New Size(Me.Width, Me.Height)
        Panel2.Location = SP.Location
    End Sub

    ''' <summary>
    ''' Reverses Button1_Click_1, leaving a 200-pixel strip on the left for SP. The browser keeps
    ''' its current height here, unlike the full-size layout.
    ''' </summary>
    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        CP.Visible = False
        SP.Visible = True
        Panel2.Size = New Size(Me.Width - 200, Me.Height)
        WebBrowser1.Size = New Size(Me.Width - 200, WebBrowser1.Height)
        Panel2.Location = New Point(207, 21)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        WebBrowser1.ShowSaveAsDialog()
    End Sub

    Private Sub EditMyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMyDataToolStripMenuItem.Click
        Try
            Dim x As New MyData
            x.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reruns the same fill sequence as Timer1_Tick by hand, for pages where the timer stopped
    ''' before the status reached "Done".
    ''' </summary>
    Private Sub RefillDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefillDataToolStripMenuItem.Click
        Try
            fill_data()
            fill_data()
            FillAreas()
            FillAreas()

            fill_Pass()
            fill_Pass()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub HowItWorkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowItWorkToolStripMenuItem.Click
        Dim x As New Help
        x.ShowDialog()
    End Sub
End Class
