' Keeps the measurement results grid in step with a one-based counter, meas_count, which the
' AddDataGrid row index comes from and which the clear button resets to zero. The grid starts with
' 20 blank rows and only grows once results pass that number. Saving writes just the first
' meas_count rows to a Shift_JIS CSV file. The remaining handlers keep the comparison limit boxes
' from being left blank, lock them when the settings lock is on, and enable the interval time only
' while its checkbox is ticked.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the grid with 20 empty rows, so the results area looks full before any result is
    ''' added.
    ''' </summary>
    Private Sub ClearDataGrid()
        Me.Dgv_measure.Rows.Clear()
        For i As Integer = 1 To 20
            Me.Dgv_measure.Rows.Add()
        Next
    End Sub

    ''' <summary>
    ''' meas_count must already count the new result, because it is used as a one-based row number.
    ''' For example, meas_count 21 with 20 rows adds one row and fills row index 20. Only one row is
    ''' added per call, so meas_count may run at most one past RowCount.
    ''' </summary>
    Private Sub AddDataGrid(ByVal id As Integer, ByVal measdate As DateTime, ByVal meas As String, ByVal comp As String)
        If meas_count > Me.Dgv_measure.RowCount Then
            Me.Dgv_measure.Rows.Add()
        End If
        Me.Dgv_measure.Item(0, meas_count - 1).Value = id.ToString("0")
        Me.Dgv_measure.Item(1, meas_count - 1).Value = measdate.ToString("yy/MM/dd")
        Me.Dgv_measure.Item(2, meas_count - 1).Value = measdate.ToString("HH:mm:ss")
        Me.Dgv_measure.Item(3, meas_count - 1).Value = meas
        Me.Dgv_measure.Item(4, meas_count - 1).Value = comp
        ' Moving the current cell to the new row scrolls the grid so the latest result stays
        ' visible.
        Me.Dgv_measure.CurrentCell = Me.Dgv_measure.Rows(meas_count - 1).Cells(0)
    End Sub

    Private Sub Btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_save.Click
        Dim path As String = ""
        Dim filename As String
        Dim dt As Date = Date.Now
        ' The current time is only the suggested name. Cancelling the dialog leaves without
        ' writing anything.
        filename = dt.ToString("yyyy-MM-dd_hh-mm-ss")
        With Me.SaveFileDialog
            .Filter = "CSV (*.csv)|*.csv"
            .Title = My.Resources.Saveas
            .FileName = filename
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then path = .FileName Else Exit Sub
        End With
        Me.DataSave(path)
    End Sub

    Private Sub DataSave(ByVal filename As String)
        ' False overwrites an existing file rather than appending to it.
        Dim sw As New System.IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding("shift_jis"))
        For i As Integer = 1 To Me.Dgv_measure.Columns.Count()
            If i <> 1 Then
                sw.Write(",")
            End If
            sw.Write(Me.Dgv_measure.Columns(i - 1).HeaderCell.Value)
        Next
        sw.Write(vbCrLf)
        ' Only the first meas_count rows are written, so the blank padding rows from ClearDataGrid
        ' are left out. With meas_count 3 and 5 columns, the file gets one header line and three
        ' data lines of 4 commas each.
        For i As Integer = 1 To Me.meas_count
            For j As Integer = 1 To Me.Dgv_measure.Columns.Count()
                If j <> 1 Then
                    sw.Write(",")
                End If
                ' A cell holding Nothing becomes an empty field, which keeps the column count the
                ' same.
                If Me.Dgv_measure.Item(j - 1, i - 1).Value IsNot Nothing Then
                    sw.Write(Me.Dgv_measure.Item(j - 1, i - 1).Value)
                End If
            Next
            sw.Write(vbCrLf)
        Next
        sw.Close()
    End Sub

    Private Sub Btn_measclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_measclear.Click
        Dim result As Windows.Forms.DialogResult = MessageBox.Show(My.Resources.InfoMeasClearCheck, _
                            My.Resources.StrCheck, _
                            MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button2)
        '--- The result selected by the user
        If result = Windows.Forms.DialogResult.OK Then
            Me.ClearMeasData()
            Me.ClearDataGrid()
            ' Resetting the counter makes the next AddDataGrid call, with meas_count 1, write into
            ' the first row again.
            Me.meas_count = 0
        End If
    End Sub

    Private Sub Nud_comp_upper_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_comp_upper.ValueChanged
        ' With the settings lock on, the first change of value disables the box, so it cannot be
        ' changed again.
        If My.Settings.SettingLock = True Then
            Nud_comp_upper.Enabled = False
        End If
    End Sub

    Private Sub Nud_comp_upper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_comp_upper.TextChanged
        ' An emptied text box is refilled from Value, so the box never shows blank text.
        If Nud_comp_upper.Text = "" Then
            Nud_comp_upper.Text = CStr(Nud_comp_upper.Value)
        End If
    End Sub

    Private Sub Nud_comp_lower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_comp_lower.ValueChanged
        If My.Settings.SettingLock = True Then
            Nud_comp_lower.Enabled = False
        End If
    End Sub

    Private Sub Nud_comp_lower_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nud_comp_lower.TextChanged
        If Nud_comp_lower.Text = "" Then
            Nud_comp_lower.Text = CStr(Nud_comp_lower.Value)
        End If
    End Sub

    Private Sub Cbx_interval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_interval.CheckedChanged
        Enableinterval()
    End Sub

    Private Sub Enableinterval()
        Me.Nud_interval_time.Enabled = Me.Cbx_interval.Checked
    End Sub

End Class
