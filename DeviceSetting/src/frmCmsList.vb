''' <summary>
''' Modal dialog for maintaining a list of IP strings in a one-column grid. A caller passes the
''' current list to ShowDialog, which loads the grid, shows the form and returns the result set by
''' the OK or Cancel button; the caller then reads the edited list back with GetCmsIPList. Add and
''' Edit reveal an input row and set _EditMode. btnEdit_Click then uses that mode to append a new
''' row or overwrite the selected one, but only after CheckInputOK rejects blank or duplicate text.
''' </summary>
Public Class frmCmsList

    Public Enum enumEditMode
        Add = 0
        Edit = 1
    End Enum

    ''' <summary>
    ''' Set by the Add and Edit buttons and read later by CheckInputOK and btnEdit_Click, so it must
    ''' be set before the input row is confirmed.
    ''' </summary>
    Private _EditMode As enumEditMode = enumEditMode.Add
    ''' <summary>
    ''' Only the OK and Cancel buttons change this, so closing the form any other way returns the
    ''' last value set (initially Cancel).
    ''' </summary>
    Private _dlgResult As DialogResult = Windows.Forms.DialogResult.Cancel

    Private Sub frmCmsList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Row 1 (the input row) starts collapsed and row 2 (the button bar) at 35 px; Add/Edit
        ' swap these heights and btnEdit_Click swaps them back.
        tlpMain.RowStyles(1) = New RowStyle(SizeType.Absolute, 0)
        tlpMain.RowStyles(2) = New RowStyle(SizeType.Absolute, 35)
    End Sub

    Public Function ShowDialog(ByVal owner As IWin32Window, ByVal lstCMSIP As List(Of String)) As DialogResult
        ' Clearing first keeps repeated calls from stacking old entries onto the new list.
        dgvCMS.Rows.Clear()
        For Each strIP As String In lstCMSIP
            dgvCMS.Rows.Add(strIP)
        Next
        MyBase.ShowDialog(owner)
        ' Returns the button-set field rather than the base result, so only the OK button yields
        ' OK.
        Return _dlgResult
    End Function

    Public Function GetCmsIPList() As List(Of String)
        Dim lstCMSIP As New List(Of String)
        For Each dgvr As DataGridViewRow In dgvCMS.Rows
            lstCMSIP.Add(dgvr.Cells(0).Value.ToString.Trim)
        Next
        Return lstCMSIP
    End Function

    Private Function CheckInputOK() As Boolean
        ' Blank input is rejected; the text is focused and selected so the user can retype at
        ' once.
        If txtIP.Text.Trim = "" Then
            txtIP.Focus()
            txtIP.SelectAll()
            Return False
        End If

        Select Case _EditMode
            Case enumEditMode.Add
                For Each dgvr As DataGridViewRow In dgvCMS.Rows
                    ' Case-sensitive text comparison, trimmed as GetCmsIPList trims.
                    If txtIP.Text.Trim = Trim(dgvr.Cells(0).Value) Then
                        txtIP.Focus()
                        txtIP.SelectAll()
                        Return False
                    End If
                Next
            Case enumEditMode.Edit
                If Not IsNothing(dgvCMS.CurrentRow) Then
                    For Each dgvr As DataGridViewRow In dgvCMS.Rows
                        If dgvr.Index <> dgvCMS.CurrentRow.Index Then
                            If txtIP.Text.Trim = Trim(dgvr.Cells(0).Value) Then
                                txtIP.Focus()
                                txtIP.SelectAll()
                                Return False
                            End If
                        End If
                    Next
                Else
                    ' Edit mode without a selected row fails without moving focus.
                    Return False
                End If
        End Select

        Return True
    End Function

    Private Sub btnMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, _
                                                                                               btnEdit.Click, _
                                                                                               btnDel.Click, _
                                                                                               btnOK.Click, _
                                                                                               btnCancel.Click
        ' One handler serves five buttons, telling them apart by Name.
        Dim btn As Button = sender
        Select Case btn.Name
            Case btnAdd.Name
                ' Add does not clear txtIP, so any earlier text stays in the box.
                tlpMain.RowStyles(1) = New RowStyle(SizeType.Absolute, 35)
                tlpMain.RowStyles(2) = New RowStyle(SizeType.Absolute, 0)
                _EditMode = enumEditMode.Add
            Case btnEdit.Name
                If Not IsNothing(dgvCMS.CurrentRow) Then
                    txtIP.Text = dgvCMS.CurrentRow.Cells(0).Value

                    tlpMain.RowStyles(1) = New RowStyle(SizeType.Absolute, 35)
                    tlpMain.RowStyles(2) = New RowStyle(SizeType.Absolute, 0)
                    _EditMode = enumEditMode.Edit
                End If
            Case btnDel.Name
                If Not IsNothing(dgvCMS.CurrentRow) Then
                    dgvCMS.Rows.Remove(dgvCMS.CurrentRow)
                End If
            Case btnOK.Name
                _dlgResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Case btnCancel.Name
                _dlgResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditOk.Click, _
                                                                                                 btnEditCancel.Click
        Dim btn As Button = sender
        ' The edit-cancel button skips saving and only restores the layout.
        If sender.Equals(btnEditOk) Then
            Select Case _EditMode
                Case enumEditMode.Add
                    If CheckInputOK() Then
                        ' The text is stored untrimmed; GetCmsIPList trims on read.
                        dgvCMS.Rows.Add(txtIP.Text)
                    Else
                        Exit Sub
                    End If
                Case enumEditMode.Edit
                    ' If no row is selected, nothing is saved but the layout is still restored.
                    If Not IsNothing(dgvCMS.CurrentRow) Then
                        If CheckInputOK() Then
                            dgvCMS.CurrentRow.Cells(0).Value = txtIP.Text
                        Else
                            Exit Sub
                        End If
                    End If
            End Select

        End If

        tlpMain.RowStyles(1) = New RowStyle(SizeType.Absolute, 0)
        tlpMain.RowStyles(2) = New RowStyle(SizeType.Absolute, 35)
    End Sub


End Class
