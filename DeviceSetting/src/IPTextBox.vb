' Four text boxes work together as one dotted IPv4 address entry, with one text box per segment.
' The Enter, KeyDown and KeyPress handlers move focus between the boxes: arrow keys wrap around at
' either end, and a typed dot advances to the next box. KeyPress lets only digits and backspace
' through, and Validating caps a segment at 255. IPAddr splits an address into the boxes or joins
' them back, and reading it writes "0" into blank boxes as a side effect.
Imports System.Windows.Forms

Public Class IPTextBox

    ''' <summary>
    ''' Selecting the whole segment on entry means the next digit typed replaces it instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox0.Enter, txtBox1.Enter, _
    txtBox2.Enter, txtBox3.Enter

        Dim txt As TextBox = CType(sender, TextBox)
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' A box hands focus to its neighbour only when the caret sits at the matching edge. After
    ''' SelectAll the caret is at 0, so Left jumps at once, while Right jumps only from an empty box
    ''' or once the caret reaches the end.
    ''' </summary>
    Private Sub txtBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBox0.KeyDown, txtBox1.KeyDown, _
    txtBox2.KeyDown, txtBox3.KeyDown

        Dim txt As TextBox = CType(sender, TextBox)

        Select Case e.KeyCode

            Case Windows.Forms.Keys.Left
                '游標向左鍵

                If txt.SelectionStart = 0 Then

                    Dim txtName = txt.Name
                    ' Boxes are told apart by Name, so the four names must differ. Left from
                    ' txtBox0 wraps round to txtBox3.
                    If txtName = txtBox0.Name Then

                        txtBox3.Focus()
                        txtBox3.SelectAll()

                    ElseIf txtName = txtBox1.Name Then

                        txtBox0.Focus()
                        txtBox0.SelectAll()

                    ElseIf txtName = txtBox2.Name Then

                        txtBox1.Focus()
                        txtBox1.SelectAll()

                    ElseIf txtName = txtBox3.Name Then

                        txtBox2.Focus()
                        txtBox2.SelectAll()

                    End If

                End If

            Case Windows.Forms.Keys.Right
                '游標向右鍵

                If txt.SelectionStart = txt.Text.Length Then

                    Dim txtName = txt.Name
                    ' Right from txtBox3 wraps back to txtBox0, mirroring the Left branch.
                    If txtName = txtBox0.Name Then

                        txtBox1.Focus()
                        txtBox1.SelectAll()

                    ElseIf txtName = txtBox1.Name Then

                        txtBox2.Focus()
                        txtBox2.SelectAll()

                    ElseIf txtName = txtBox2.Name Then

                        txtBox3.Focus()
                        txtBox3.SelectAll()

                    ElseIf txtName = txtBox3.Name Then

                        txtBox0.Focus()
                        txtBox0.SelectAll()

                    End If

                End If

        End Select
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBox0.KeyPress, txtBox1.KeyPress, _
    txtBox2.KeyPress, txtBox3.KeyPress

        Dim txt As TextBox = CType(sender, TextBox)

        ' Returning without setting Handled lets the character reach the box. This applies only to
        ' digits and backspace, Chr(8).
        Select Case e.KeyChar
            Case "0"c To "9"c
                '0~9可輸入
                Return
            Case Microsoft.VisualBasic.Chr(8)
                Return
            ' A dot is never inserted. It only moves focus forward, and in txtBox3 it is swallowed
            ' without wrapping, unlike the Right arrow.
            Case "."c
                Dim txtName = txt.Name
                If txtName = txtBox0.Name Then

                    txtBox1.Focus()
                    txtBox1.SelectAll()

                ElseIf txtName = txtBox1.Name Then

                    txtBox2.Focus()
                    txtBox2.SelectAll()

                ElseIf txtName = txtBox2.Name Then

                    txtBox3.Focus()
                    txtBox3.SelectAll()

                End If

                e.Handled = True '非數字元件-不成立,那其他元件不顯示
            Case Else
                e.Handled = True '非數字元件-不成立,那其他元件不顯示

        End Select


    End Sub

    Private Sub txtBox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBox0.Validating, _
    txtBox1.Validating, txtBox2.Validating, txtBox3.Validating

        Dim txt As TextBox = CType(sender, TextBox)

        ' An empty segment passes validation untouched. It is left for the IPAddr getter to fill.
        If txt.Text <> "" Then

            ' Typed input is limited to digits with MaxLength 3, so typed text converts to at most
            ' 999 here. Pasted text skips the key filter, so of text that is no number only the
            ' number Val reads at its start is kept.
            Dim data As Double = Val(txt.Text)
            If Not IsNumeric(txt.Text) Then txt.Text = CStr(data)
            ' For example, "300" becomes "255", a warning is shown, and e.Cancel keeps focus in
            ' the box so the value can be corrected.
            If data > 255 Then

                txt.Text = "255"
                MessageBox.Show(Me.Parent, "0-255", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txt.SelectAll()
                e.Cancel = True

            End If

        End If

    End Sub

#Region "Property"

    Public Property IPAddr() As String

        Set(ByVal Value As String)

            ' An empty string clears every box, which the getter then reports back as "".
            If Value = "" Then
                txtBox0.Text = ""
                txtBox1.Text = ""
                txtBox2.Text = ""
                txtBox3.Text = ""
            Else

                'IP的格式255.255.255.255，使用Split切開
                Dim Arr() As String = Split(Value, ".")

                '檢查IP的數量
                If Arr.Length = 4 Then

                    '檢查是否為數字，是否在0-255之間
                    If IsNumeric(Arr(0)) AndAlso CType(Arr(0), Integer) >= 0 AndAlso CType(Arr(0), Integer) <= 255 Then
                        txtBox0.Text = Arr(0).Trim
                    Else
                        txtBox0.Text = "0"
                    End If

                    If IsNumeric(Arr(1)) AndAlso CType(Arr(1), Integer) >= 0 AndAlso CType(Arr(1), Integer) <= 255 Then
                        txtBox1.Text = Arr(1).Trim
                    Else
                        txtBox1.Text = "0"
                    End If

                    If IsNumeric(Arr(2)) AndAlso CType(Arr(2), Integer) >= 0 AndAlso CType(Arr(2), Integer) <= 255 Then
                        txtBox2.Text = Arr(2).Trim
                    Else
                        txtBox2.Text = "0"
                    End If

                    If IsNumeric(Arr(3)) AndAlso CType(Arr(3), Integer) >= 0 AndAlso CType(Arr(3), Integer) <= 255 Then
                        txtBox3.Text = Arr(3).Trim
                    Else
                        txtBox3.Text = "0"
                    End If

                End If

            End If

        End Set
        Get
            Dim _IPAddr As String = ""

            If txtBox0.Text.Trim = "" AndAlso txtBox1.Text.Trim = "" AndAlso txtBox2.Text.Trim = "" AndAlso txtBox3.Text.Trim = "" Then

                _IPAddr = ""

            Else

                If txtBox0.Text.Trim = "" Then
                    txtBox0.Text = "0"
                End If

                If txtBox1.Text.Trim = "" Then
                    txtBox1.Text = "0"
                End If

                If txtBox2.Text.Trim = "" Then
                    txtBox2.Text = "0"
                End If

                If txtBox3.Text.Trim = "" Then
                    txtBox3.Text = "0"
                End If

                _IPAddr = txtBox0.Text.Trim + "." + txtBox1.Text.Trim + "." + txtBox2.Text.Trim + "." + txtBox3.Text.Trim

            End If

            Return _IPAddr

        End Get

    End Property
#End Region

End Class
