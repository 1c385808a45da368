' Handles user input on the main form. Keypress filters let numeric boxes take only digits,
' backspace and one decimal separator for the current culture; the grid filter also allows a minus
' sign. LostFocus handlers rewrite the text in fixed-decimal form. Edits to the tire pressure or
' the radius recompute the total wheel load in txtTW. Adding or removing a layer rebuilds the
' layer choices in dgvDModel column 1 and calls UpdateStressPoints. The Run button records
' AppMode, and the Report button later reads it to pick the report writer.
Imports System.Windows
Imports System
Imports System.Management
Imports System.Runtime.CompilerServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Setting e.Handled to True drops the key. A key passes if it is a digit, backspace (code 8),
    ''' or the separator while the text has none yet. Typing "." into "3.5" is dropped. Because Or
    ''' does not short-circuit, every test runs on each key.
    ''' </summary>
    Private Sub txtTP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTP.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtTP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTP.LostFocus
        Dim tmpTotWheelLoad As Single

        ' Val reads the leading number and gives 0 for text that does not start with one, so text
        ' such as "abc" becomes "0.00".
        txtTP.Text = Format(Val(txtTP.Text), "0.00")

        ' The load is pressure times the contact area π·r², with π taken as 3.14159. For TP 100
        ' and RADI 4 this is 100 × 3.14159 × 16 = 5026.54. That is shown as is in empirical mode
        ' and as 0.50 after dividing by 10000 in SI mode.
        tmpTotWheelLoad = Val(txtTP.Text) * (3.14159 * (Val(txtRADI.Text)) ^ 2)
        If rbSI.Checked = True Then
            txtTW.Text = Format(tmpTotWheelLoad / 10000, "0.00")
        Else
            txtTW.Text = Format(tmpTotWheelLoad, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Recomputing on every text change keeps txtTW in step while the user types, before LostFocus
    ''' reformats the field.
    ''' </summary>
    Private Sub txtTP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTP.TextChanged
        Dim tmpTotWheelLoad As Single

        tmpTotWheelLoad = Val(txtTP.Text) * (3.14159 * (Val(txtRADI.Text)) ^ 2)

        If rbSI.Checked = True Then
            txtTW.Text = Format(tmpTotWheelLoad / 10000, "0.00")
        Else
            txtTW.Text = Format(tmpTotWheelLoad, "0.00")

        End If
    End Sub

    Private Sub btnRUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRUN.Click

        ' Me.Update repaints the form so the wait cursor and any pending changes show before the
        ' long computation starts.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ' initialPro runs only while criticalvalue equals exactly 0.01.
        If criticalvalue = 0.01 Then initialPro()
        Me.Update()

        If chbMEDesign.Checked = False Then
            analysis()
            ' AppMode is set only after the run returns. Until a run has finished, btnReport_Click
            ' has no mode to act on.
            AppMode = "Analysis"
        Else
            Design()
            AppMode = "Design"
        End If

        MEDesignSetting()

        Me.Cursor = Windows.Forms.Cursors.Default
        ' Index 5 selects the sixth tab of Tabmain.
        Tabmain.SelectTab(5)
    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it also runs when this button loses its check. It
    ''' overwrites whatever the user typed in txtP0 with the empirical default.
    ''' </summary>
    Private Sub rbEMPERICAL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEMPERICAL.CheckedChanged
        gbEmperical.Visible = True
        gbSI.Visible = False
        txtP0.Text = "14.696"
    End Sub

    Private Sub txtRADI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRADI.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtRADI_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRADI.LostFocus
        Dim tmpTotWheelLoad As Single

        ' A radius that is zero or not numeric is replaced with 4 before formatting. After the
        ' field is left, the contact area is therefore never zero.
        If Val(txtRADI.Text) = 0 Then
            txtRADI.Text = 4
        End If

        txtRADI.Text = Format(Val(txtRADI.Text), "0.00")

        tmpTotWheelLoad = Val(txtTP.Text) * (3.14159 * (Val(txtRADI.Text)) ^ 2)
        If rbSI.Checked = True Then
            txtTW.Text = Format(tmpTotWheelLoad / 10000, "0.00")
        Else
            txtTW.Text = Format(tmpTotWheelLoad, "0.00")
        End If
    End Sub

    Private Sub txtRADI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRADI.TextChanged
        Dim tmpTotWheelLoad As Single

        txtTW.Text = Format(Val(txtTP.Text), "0.00")
        ' Same load formula as in txtTP_LostFocus. The value written to txtTW on the line above is
        ' replaced straight away here.
        tmpTotWheelLoad = Val(txtTP.Text) * (3.14159 * (Val(txtRADI.Text)) ^ 2)

        If rbSI.Checked = True Then
            txtTW.Text = Format(tmpTotWheelLoad / 10000, "0.00")
        Else
            txtTW.Text = Format(tmpTotWheelLoad, "0.00")

        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        setLoadfg()
        setPSfg()
        ' The layer choices in dgvDModel column 1 follow the four default layers, as after Load.
        CType(dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Clear()
        ' The choices are the strings "1" to RowCount, one per layer row.
        For i = 1 To dgvLayers.RowCount
            CType(dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Add(CStr(i))
        Next
    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click

        ' With any other AppMode value, such as before the first run, the button does nothing.
        If AppMode = "Analysis" Then
            writeReport()
        ElseIf AppMode = "Design" Then
            WriteDesignReport()
        End If

    End Sub

    ''' <summary>
    ''' This is the SI counterpart of rbEMPERICAL_CheckedChanged. It also replaces any typed value
    ''' in txtP0.
    ''' </summary>
    Private Sub rbSI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSI.CheckedChanged
        gbEmperical.Visible = False
        gbSI.Visible = True
        txtP0.Text = "101.325"
    End Sub

    Private Sub txtP0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtP0.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtP0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP0.LostFocus
        Dim tmpP0 As Single

        ' Non-numeric text, including an empty box, becomes "1". The next test compares through an
        ' implicit string-to-number conversion, which is why this numeric check must come first.
        If Not IsNumeric(txtP0.Text) Then
            txtP0.Text = 1.0!
        End If

        ' A zero pressure is also replaced with 1. For example, "0" ends as "1.000".
        If txtP0.Text = 0 Then
            txtP0.Text = 1
        End If

        tmpP0 = txtP0.Text
        ' Pressure is shown with three decimals, while the other boxes use two.
        txtP0.Text = Format(tmpP0, "0.000")


    End Sub

    Private Sub btnRemoveLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveLayer.Click

        ' At least one layer row is always kept. The removed layer is no longer a choice in
        ' dgvDModel column 1, and the stress points follow the new bottom layer.
        If dgvLayers.RowCount > 1 Then dgvLayers.RowCount = dgvLayers.RowCount - 1
        ' The removed choice is the one numbered one past the new row count: going from 3 rows to
        ' 2 removes "3". When only one row remains, the grid does not shrink.
        CType(dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Remove(CStr(dgvLayers.RowCount + 1))
        UpdateStressPoints()

    End Sub

    Private Sub btnAddLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLayer.Click

        Dim i As Integer
        Dim c As DataGridViewComboBoxColumn

        ' Twelve layer rows is the limit. Further clicks leave the grid and the choices unchanged.
        If dgvLayers.RowCount < 12 Then
            dgvLayers.RowCount = dgvLayers.RowCount + 1
        Else
            Exit Sub
        End If

        ' i is the zero-based index of the new bottom row. Going from 3 rows to 4 gives i = 3.
        i = dgvLayers.RowCount - 1

        ' The previous bottom row gets 100 in column 3 if it held 0. Only the new bottom row, set
        ' to 0 below, keeps a zero there.
        If dgvLayers.Rows(i - 1).Cells(3).Value = 0 Then dgvLayers.Rows(i - 1).Cells(3).Value = 100

        ' Column 0 shows the one-based layer number, so i = 3 is labelled 4.
        dgvLayers.Rows(i).Cells(0).Value = i + 1
        dgvLayers.Rows(i).Cells(1).Value = 30000
        dgvLayers.Rows(i).Cells(2).Value = 0.35
        dgvLayers.Rows(i).Cells(3).Value = 0
        dgvLayers.Rows(i).Cells(4).Value = False
        ' The new layer gets default values in columns 1 to 13. Columns 10 to 13 start at 0.
        dgvLayers.Rows(i).Cells(5).Value = "K-Teta"

        dgvLayers.Rows(i).Cells(6).Value = 12.496
        dgvLayers.Rows(i).Cells(7).Value = 0.8
        dgvLayers.Rows(i).Cells(8).Value = 100000
        dgvLayers.Rows(i).Cells(9).Value = 0.5
        dgvLayers.Rows(i).Cells(10).Value = 0
        dgvLayers.Rows(i).Cells(11).Value = 0
        dgvLayers.Rows(i).Cells(12).Value = 0
        dgvLayers.Rows(i).Cells(13).Value = 0

        c = dgvDModel.Columns(1)

        ' The choices are cleared and rebuilt from the full row count, not appended to. This keeps
        ' them at exactly "1" to RowCount.
        c.Items.Clear()

        For count = 1 To dgvLayers.RowCount
            c.Items.Add(CStr(count))
        Next

        ' Column 3 of the old bottom row may have changed above, so the stress points are
        ' recomputed.
        UpdateStressPoints()
    End Sub

    Private Sub txtDisAxle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisAxle.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtDisTire_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisTire.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtXNonlinear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXNonlinear.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtYNonlinear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYNonlinear.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtSlopeNonlinear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSlopeNonlinear.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub txtDisAxle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisAxle.LostFocus
        txtDisAxle.Text = Format(Val(txtDisAxle.Text), "0.00")
    End Sub

    Private Sub txtDisAxle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisAxle.TextChanged
        ' For axle type index 0 or 1, the X value is forced to 0; for any other type, it copies
        ' the axle distance. This runs only when the distance text changes, not when the axle type
        ' changes.
        If cmbAxleType.SelectedIndex = 0 Or cmbAxleType.SelectedIndex = 1 Then
            txtXNonlinear.Text = Format(0, "0.00")
        Else
            txtXNonlinear.Text = Format(Val(txtDisAxle.Text), "0.00")
        End If
    End Sub

    Private Sub txtDisTire_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisTire.LostFocus
        txtDisTire.Text = Format(Val(txtDisTire.Text), "0.00")
    End Sub

    Private Sub txtXNonlinear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXNonlinear.LostFocus
        txtXNonlinear.Text = Format(Val(txtXNonlinear.Text), "0.00")
    End Sub

    Private Sub txtYNonlinear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYNonlinear.LostFocus
        txtYNonlinear.Text = Format(Val(txtYNonlinear.Text), "0.00")
    End Sub

    Private Sub txtSlopeNonlinear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlopeNonlinear.LostFocus
        txtSlopeNonlinear.Text = Format(Val(txtSlopeNonlinear.Text), "0.00")
    End Sub

    Private Sub txtP0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtP0.TextChanged

    End Sub

    Private Sub dgvLayers_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLayers.CellEndEdit
        ' Only edits in column 3 recompute the stress points. Edits to other columns leave them as
        ' they are.
        If e.ColumnIndex = 3 Then
            UpdateStressPoints()
        End If
    End Sub

    Private Sub dgvLayers_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLayers.CellMouseClick

    End Sub

    Private Sub dgvLayers_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvLayers.EditingControlShowing
        'Input checc for negative numbers and decimals
        On Error Resume Next
        ' The editing control is not a TextBox for combo or check box columns, so the cast fails
        ' there and the error is ignored on purpose. The grid reuses its editing control, so the
        ' handler is removed first and attached once.
        RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
    End Sub

    Private Sub TextBox_keyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Same rule as the textbox filters, except that minus (code 45) is also accepted, at any
        ' position and any number of times. The separator is still limited to one.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    Private Sub dgvLayers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvLayers.KeyPress
        Dim KeySeparator As String = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' This handles keys the grid gets directly, outside a cell editor. sender is the grid
        ' here, and its Text is read late-bound.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45 Or (e.KeyChar = KeySeparator And sender.Text.IndexOf(KeySeparator) = -1))
    End Sub

    ''' <summary>
    ''' Unlike dgvLayers, there is no On Error here. Every editable column of dgvXYpoints must give
    ''' a TextBox editing control, or DirectCast throws.
    ''' </summary>
    Private Sub dgvXYpoints_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvXYpoints.EditingControlShowing
        'Input checc for negative numbers and decimals
        RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
    End Sub

    Private Sub dgvZpoints_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvZpoints.CellFormatting
        ' This changes only what is displayed: a stored 2.5 shows as 2.50 and keeps its value.
        ' Column 0 and non-numeric cells are left as they are.
        If e.ColumnIndex <> 0 And IsNumeric(e.Value) Then
            e.Value = Format(CSng(e.Value), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Same precondition as dgvXYpoints: the editing control must be a TextBox, since no error is
    ''' suppressed.
    ''' </summary>
    Private Sub dgvZpoints_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvZpoints.EditingControlShowing
        'Input checc for negative numbers and decimals
        RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
    End Sub

    Private Sub dgvXYpoints_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvXYpoints.CellFormatting
        ' Display-only two-decimal formatting, with the same column-0 exclusion as dgvZpoints.
        If e.ColumnIndex <> 0 And IsNumeric(e.Value) Then
            e.Value = Format(CSng(e.Value), "0.00")
        End If
    End Sub

    Private Sub dgvLayers_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLayers.CellMouseUp

    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim fullpathname As String
        Try
            ' Output mode replaces any existing Keyfile.dat in the startup folder with one line
            ' holding the txtPassword text.
            fullpathname = Application.StartupPath & "\Keyfile.dat"
            FileOpen(1, fullpathname, OpenMode.Output, OpenAccess.Write)
            PrintLine(1, txtPassword.Text)

            MsgBox("Registry information were written successfuly", vbInformation, "NonPAS")
            Exit Sub
        Catch ex As Exception
            MsgBox(Err.Description, vbExclamation, "NonPAS")
        Finally
            ' Finally runs even after Exit Sub and after a caught error, so file number 1 is
            ' released each time.
            FileClose(1)
        End Try

    End Sub


    Private Sub ID()
        Dim cpu As String = clsComputerInfo.GetProcessorId
        ' Strings.Right keeps the last 10 characters, or the whole string if it is shorter.
        cpu = Strings.Right(cpu, 10)

        Dim motherboard = clsComputerInfo.GetMotherBoardID
        motherboard = Strings.Right(motherboard, 10)
        ' The shown ID is the two trimmed values joined, processor part first. Each part is at
        ' most 10 characters, so the ID is at most 20.
        txtCPUid.Text = cpu + motherboard

    End Sub

End Class
