Imports System.Data.OleDb
Public Class MyData

    Private Sub MyData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid shows whatever Form1.GET_DATA returns, and the save handler below reads that
        ' same table back through the grid's DataSource.
        DataGridView1.DataSource = Form1.GET_DATA()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' EndEdit commits a cell still being typed into the table, so the last edit is in row
            ' 0 when it is read.
            DataGridView1.EndEdit()
            Dim row As DataRow = CType(DataGridView1.DataSource, DataTable).Rows(0)
            Dim fields() As String = {"Name", "URL", "Uname", "Password", "Title", "Email", "Phone", "KeyWords", "Description"}
            Dim con As New OleDbConnection
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=DATA1.mdb;Persist Security Info=False"
            Dim com As New OleDbCommand
            com.Connection = con
            ' With no WHERE clause, every row of mydata takes row 0's values; the text reads
            ' "update mydata set [Name]=?, [URL]=?, … [Description]=?".
            com.CommandText = "update mydata set [" & String.Join("]=?, [", fields) & "]=?"
            For Each field As String In fields
                ' OLE DB ? markers bind by position, so the parameters must be added in the same
                ' order as fields; their names play no part in matching.
                com.Parameters.AddWithValue(field, row(field))
            Next
            con.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                con.Close()
            End Try
            ' The dialog closes only after the update succeeds; any failure shows its message and
            ' leaves the dialog open with the edits.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
