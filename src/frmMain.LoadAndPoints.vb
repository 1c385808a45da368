' Loading reads a value from Keyfile.dat into the password box, runs setup, fills the layer column
' of dgvDModel with one number per layer row and refreshes stress points. The point-count spinners
' resize their grids, and Open and Save hand off to mdlButton.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim filepath As String
            filepath = Application.StartupPath & "\Keyfile.dat"
            ' File number 1 is closed in Finally, so it is released whether reading succeeds or
            ' fails; any failure skips the rest of the setup.
            FileOpen(1, filepath, OpenMode.Input, OpenAccess.Read)
            Input(1, txtPassword.Text)
            setPSfg()
            setLoadfg()
            Dim layerColumn As DataGridViewComboBoxColumn = CType(dgvDModel.Columns(1), DataGridViewComboBoxColumn)
            layerColumn.Items.Clear()
            Dim i As Integer
            ' Three layer rows give the choices "1", "2", "3"; an empty layer grid leaves none.
            For i = 1 To dgvLayers.RowCount
                layerColumn.Items.Add(CStr(i))
            Next
            UpdateStressPoints()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NonPAS")
        Finally
            FileClose(1)
        End Try

        ' ID runs even when loading failed.
        ID()
    End Sub

    Private Sub txtLN_ValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtNXY_ValueChanged(sender As Object, e As EventArgs) Handles txtNXY.ValueChanged
        dgvXYpoints.RowCount = Convert.ToInt32(txtNXY.Value)
        Dim x As Integer
        x = dgvXYpoints.RowCount - 1
        ' Only the new last row is set, for example going from 3 to 4 sets row 4 to "4", 0, 0.
        dgvXYpoints.Rows(x).Cells(0).Value = Format(x + 1, "0")
        dgvXYpoints.Rows(x).Cells(1).Value = 0
        dgvXYpoints.Rows(x).Cells(2).Value = 0
    End Sub

    Private Sub txtNZ_ValueChanged(sender As Object, e As EventArgs) Handles txtNZ.ValueChanged
        dgvZpoints.RowCount = Convert.ToInt32(txtNZ.Value)
        Dim x As Integer
        x = dgvZpoints.RowCount - 1
        ' Unlike the XY grid, the number here is stored as an integer, not a formatted string.
        dgvZpoints.Rows(x).Cells(0).Value = x + 1
        dgvZpoints.Rows(x).Cells(1).Value = 0
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        mdlButton.openb()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        mdlButton.saveb()
    End Sub

End Class
