''' <summary>
''' Maintains flow meter records through a Telerik grid and four text boxes. The field
''' This_FlowMeter_id holds the form's mode: -1 means a new record is being added, and any other
''' value is the ID of the row picked in the grid, which turns the save button into an update and
''' enables deletion. Each save or delete copies values into the one ClsFlowMeter_Tbl instance, runs
''' its database call and reloads the grid. Clear_Page_FlowMeter_Tbl returns the form to add mode
''' and runs on load, after an insert or delete, and from RadButton2.
''' </summary>
Public Class FrmAdminFlowMeter
	Dim ObjClsFlowMeter_Tbl As ClsFlowMeter_Tbl = New ClsFlowMeter_Tbl

	''' <summary>
	''' Only Clear_Page_FlowMeter_Tbl sets this back to -1, and only a grid click gives it a real
	''' ID.
	''' </summary>
	Dim This_FlowMeter_id As Integer = -1

	Private Sub FrmAdminFlowMeter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Sets the shared RadGridView localization provider to PersianRGLP before the grid is
		' first bound.
		Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP

		FlowMeter_Tbl_Select_ALL()

		' The grid is filled first, then the inputs are cleared, so the form opens in add mode.
		Clear_Page_FlowMeter_Tbl()
	End Sub

	Public Sub FlowMeter_Tbl_Select_ALL()
		Try
			' If the load throws, the message is shown and the grid keeps its previous data
			' source.
			GridViewFlowMeter_Tbl.DataSource = ObjClsFlowMeter_Tbl.Fun_FlowMeter_Tbl_Select_ALL()
        Catch ex As Exception
			MsgBox(ex.Message)
        End Try
	End Sub

	Public Sub Clear_Page_FlowMeter_Tbl()
		TxtFlowMeter_ID.Text = ""
		TxtFlowMeter_Name.Text = ""
		txtFlowMeter_PM.Text = ""
		txtFlowMeter_Web.Text = ""

		This_FlowMeter_id = -1

		BtnFlowMeter_TblInsert.Text = "ثبت"
		' With no row selected, deleting would use the -1 key, so the button stays off until a
		' grid click.
		BtnDelete.Enabled = False
	End Sub

	Private Sub BtnFlowMeter_TblInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFlowMeter_TblInsert.Click
		Try

			' Each mode checks a different ACL command under the same مناطق form entry.
			If This_FlowMeter_id = -1 Then
				If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.اضافه) Then
					MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation + vbOKOnly, "سطح دسترسی")

					Exit Sub
				End If

				Insert_FlowMeter()
			Else
				If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.ویرایش) Then
					MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation + vbOKOnly, "سطح دسترسی")

					Exit Sub
				End If

				Update_FlowMeter()
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub Insert_FlowMeter()
		Try
			' All four boxes must hold at least one character. Whitespace passes this check.
			If TxtFlowMeter_Name.Text.Length < 1 Or TxtFlowMeter_ID.Text.Length < 1 Or txtFlowMeter_PM.Text.Length < 1 Or txtFlowMeter_Web.Text.Length < 1 Then
				MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "فعالیت")
				Exit Sub
			End If

			ObjClsFlowMeter_Tbl.FlowMeter_Name = TxtFlowMeter_Name.Text
			' CInt throws on text such as "12a"; the Catch shows the message and nothing is
			' inserted.
			ObjClsFlowMeter_Tbl.FlowMeter_ID = CInt(TxtFlowMeter_ID.Text)
			ObjClsFlowMeter_Tbl.FlowMeter_PM = txtFlowMeter_PM.Text
			ObjClsFlowMeter_Tbl.FlowMeter_Web = txtFlowMeter_Web.Text

			ObjClsFlowMeter_Tbl.Sub_FlowMeter_Tbl_Insert()

			FlowMeter_Tbl_Select_ALL()

			MsgBox("فعالیت مورد نظر با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")

			' Runs after the reload so the form is back in add mode for the next entry.
			Clear_Page_FlowMeter_Tbl()
        Catch ex As Exception
			MsgBox(ex.Message)
        End Try
	End Sub

	Private Sub Update_FlowMeter()
		Try
			If TxtFlowMeter_Name.Text.Length < 1 Or TxtFlowMeter_ID.Text.Length < 1 Or txtFlowMeter_PM.Text.Length < 1 Or txtFlowMeter_Web.Text.Length < 1 Then
				MsgBox("اطلاعات نامعتبر می باشد", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "فعالیت")
				Exit Sub
			End If

			ObjClsFlowMeter_Tbl.FlowMeter_Name = TxtFlowMeter_Name.Text
			' The record is keyed by This_FlowMeter_id, the meter selected in the grid.
			ObjClsFlowMeter_Tbl.FlowMeter_ID = This_FlowMeter_id
			ObjClsFlowMeter_Tbl.FlowMeter_PM = txtFlowMeter_PM.Text
			ObjClsFlowMeter_Tbl.FlowMeter_Web = txtFlowMeter_Web.Text

			ObjClsFlowMeter_Tbl.Sub_FlowMeter_Tbl_Update_With_FlowMeter_ID()

			' The form is not cleared, so it stays in update mode on the same selected record.
			FlowMeter_Tbl_Select_ALL()

			MsgBox("فعالیت جدید با موفقیت به روز شد", MsgBoxStyle.Information, "فعالیت")
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub GridViewFlowMeter_Tbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewFlowMeter_Tbl.Click
		' CurrentRow can be Nothing when no row is current, for example on an empty grid.
		If GridViewFlowMeter_Tbl.CurrentRow Is Nothing Then
			Exit Sub
		End If

		' The cell names must match the column names of the table returned by
		' Fun_FlowMeter_Tbl_Select_ALL.
		This_FlowMeter_id = CInt(GridViewFlowMeter_Tbl.CurrentRow.Cells("FlowMeter_ID").Value)

		TxtFlowMeter_ID.Text = This_FlowMeter_id.ToString
		TxtFlowMeter_Name.Text = GridViewFlowMeter_Tbl.CurrentRow.Cells("FlowMeter_Name").Value.ToString
		txtFlowMeter_PM.Text = GridViewFlowMeter_Tbl.CurrentRow.Cells("FlowMeter_PM").Value.ToString
		txtFlowMeter_Web.Text = GridViewFlowMeter_Tbl.CurrentRow.Cells("FlowMeter_Web").Value.ToString

		BtnDelete.Enabled = True
		BtnFlowMeter_TblInsert.Text = "به روز رسانی"
	End Sub

	Private Sub RadButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton2.Click
		Clear_Page_FlowMeter_Tbl()
	End Sub

	Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
		If Not FrmBazres.My_ACL.Allow_Me_to_do(ACL.Enum_FormsName.مناطق, ACL.Enum_Command.حذف) Then
			MsgBox("شما اجازه دسترسی به این بخش را ندارید", vbExclamation + vbOKOnly, "سطح دسترسی")

			Exit Sub
		End If

		Dim DT_Delete_FlowMeter As New DataTable
		Try
			' Uses the ID from the last grid click, not the text box.
			ObjClsFlowMeter_Tbl.FlowMeter_ID = This_FlowMeter_id
			ObjClsFlowMeter_Tbl.Sub_FlowMeter_Tbl_Delete_With_FlowMeter_ID()

			FlowMeter_Tbl_Select_ALL()

			Clear_Page_FlowMeter_Tbl()
			MsgBox("فعالیت جدید با موفقیت به حذف شد", MsgBoxStyle.Information, "فعالیت")
        Catch ex As Exception
			MsgBox(ex.Message)
        End Try
	End Sub
End Class
