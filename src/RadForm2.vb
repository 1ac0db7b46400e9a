''' <summary>
''' Adds rows of controls built at run time to Group1: one button adds check box and label pairs,
''' the other adds text box and label pairs. Both buttons share the left and top cursor, so each
''' click continues the grid where the last one stopped.
''' </summary>
Public Class RadForm2
    ''' <summary>
    ''' Column position of the next pair, which cycles through 400, 200 and 0 before wrapping.
    ''' </summary>
    Dim left As Integer = 400
    Dim top As Integer = 50
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For j As Integer = 0 To 4
            Dim Chk As New CheckBox()
            Chk.Name = 22 & Now.Millisecond
            Chk.Text = ""
            Chk.Location = New Point(left + 85, top)
            Chk.RightToLeft = Windows.Forms.RightToLeft.No
            Chk.Size = New Size(15, 15)
            Chk.Cursor = Cursors.Hand
            Group1.Controls.Add(Chk)

            Dim Lbl As New Label()
            Lbl.Name = 23 & Now.Millisecond
            Lbl.Text = "این متن بزرگ است"
            Lbl.Location = New Point(left + 100, top)
            Lbl.AutoSize = True
            Group1.Controls.Add(Lbl)
            ' After x=0 the cursor wraps to 400 on a row 40 pixels lower, giving three pairs per
            ' row. From the start, five pairs take x=400, 200 and 0, then 400 and 200 on the next
            ' row.
            If (left = 0) Then
                left = 400
                top = top + 40
            Else
                left = left - 200
            End If

        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For j As Integer = 0 To 4

            Dim txt As New TextBox()
            txt.Name = 22 & Now.Millisecond
            txt.Text = ""
            txt.Location = New Point(left + 10, top)
            txt.RightToLeft = Windows.Forms.RightToLeft.Yes
            txt.Size = New Size(90, 20)
            Group1.Controls.Add(txt)

            Dim Lbl As New Label()
            Lbl.Name = 23 & Now.Millisecond
            Lbl.Text = "قطر لوله روردی :"
            Lbl.Location = New Point(left + 100, top + 3)
            Lbl.AutoSize = True
            Group1.Controls.Add(Lbl)
            If (left = 0) Then
                left = 400
                top = top + 40
            Else
                left = left - 200
            End If

        Next

    End Sub
End Class
