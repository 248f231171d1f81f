''' <summary>
''' A single-button form whose click hands the whole import to db.ImportDatabase.
''' </summary>
Public Class frmDatabase

        Private Sub bImporDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImporDB.Click
            db.ImportDatabase()
    End Sub


End Class
