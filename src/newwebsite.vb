Imports System.Data.OleDb
Public Class newwebsite

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim con As New OleDbConnection
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=DATA1.mdb;Persist Security Info=False"
            Dim com As New OleDbCommand
            com.Connection = con
            ' Each click inserts a new urls row holding the text as typed, with no check for an
            ' empty or repeated address.
            com.CommandText = "insert into urls (url) values (?)"
            com.Parameters.AddWithValue("url", TextBox1.Text)
            con.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                con.Close()
            End Try
            ' The dialog closes only when the insert succeeds; on an error the message is shown
            ' and the dialog stays open for another try.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
