' Shows the store's name, address and contact phone from db, and lets the user edit them only when
' the main form's modex is 1. Each box keeps its loaded value in Tag so that an update with no
' edits stops early. A save needs a password check, then caps the lengths, copies the values into
' mtp.dbSelected, builds an update command and runs "creat_DB" through a modal Loading form.
Imports System.Data.OleDb
Public Class ThongTinCuaHang

    Private Sub ThongTinCuaHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTen.Text = db.tenCuaHang
        txtDiachi.Text = db.diaChiCuaHang
        txtSDT.Text = db.dtLienHe

        ' btnCapNhat_Click compares against these Tag values to detect edits.
        txtTen.Tag = db.tenCuaHang
        txtDiachi.Tag = db.diaChiCuaHang
        txtSDT.Tag = db.dtLienHe
        If My.Forms.Fenvaza.modex = 1 Then
            txtTen.ReadOnly = False
            txtDiachi.ReadOnly = False
            txtSDT.ReadOnly = False
            btnCapNhat.Enabled = True
        Else
            txtTen.ReadOnly = True
            txtDiachi.ReadOnly = True
            txtSDT.ReadOnly = True
            btnCapNhat.Enabled = False
        End If

    End Sub

    Private Sub btnCapNhat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapNhat.Click
        ' Address and phone are trimmed before the comparison, but the name is compared exactly as
        ' typed.
        If (txtDiachi.Text.Trim = txtDiachi.Tag.ToString And txtSDT.Text.Trim = txtSDT.Tag.ToString And txtTen.Text = txtTen.Tag.ToString) Then
            Exit Sub
        End If
        Dim ch As New CheckPass("Hãy nhập mật khẩu của bạn trước khi thay đổi thông tin này")
        ' checktrue is read after the password dialog is built. On failure the boxes revert to the
        ' db values and nothing is saved.
        If CheckPass.checktrue = False Then
            txtTen.Text = db.tenCuaHang
            txtDiachi.Text = db.diaChiCuaHang
            txtSDT.Text = db.dtLienHe
            Exit Sub
        End If

        Dim idx As String
        ' The text after the first 11 characters of dsnhomthuoc is the row index, and an empty
        ' suffix gives 0. dsnhomthuoc must hold at least 11 characters.
        idx = dsnhomthuoc.Substring(11)
        If idx = "" Then
            idx = 0
        End If
        Dim _index As Integer = CInt(idx)
        db.tenCuaHang = txtTen.Text
        ' Name and address are capped at 100 characters and the phone at 50.
        If db.tenCuaHang.Length > 100 Then
            db.tenCuaHang = db.tenCuaHang.Substring(0, 100)
        End If
        db.diaChiCuaHang = txtDiachi.Text
        If db.diaChiCuaHang.Length > 100 Then
            db.diaChiCuaHang = db.diaChiCuaHang.Substring(0, 100)
        End If
        db.dtLienHe = txtSDT.Text
        If db.dtLienHe.Length > 50 Then
            db.dtLienHe = db.dtLienHe.Substring(0, 50)
        End If

        mtp.dbSelected(6, _index) = db.tenCuaHang
        mtp.dbSelected(7, _index) = db.diaChiCuaHang
        ' The update uses _index + 1, so the suffix "2" writes dbSelected column 2 and the row
        ' where order=3.
        mtp.dbSelected(8, _index) = db.dtLienHe :  _index += 1

        ' Single quotes are doubled so each value stays inside its SQL string literal.
        cmd.CommandText = "Update dsquaythuoc set `tenCuaHang`='" & db.tenCuaHang.Replace("'", "''") & "',`diaChiCuaHang`='" & db.diaChiCuaHang.Replace("'", "''") & "',`dtLienHe`='" & db.dtLienHe.Replace("'", "''") & "'" & _
            " where `order`=" & _index
        Dim l As New Loading
        l.Command = "creat_DB"
        l.RunLoadModal()
        Dim f As New frmDialog("Cập nhật không tin thành công!")

    End Sub

    Private Sub txtTen_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTen.Validating
        ' Each field's text passes through ExExcel.TextFilter whenever it is validated.
        txtTen.Text = ExExcel.TextFilter(txtTen)
    End Sub

    Private Sub txtDiachi_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDiachi.Validating
        txtDiachi.Text = ExExcel.TextFilter(txtDiachi)
    End Sub

    Private Sub txtSDT_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSDT.Validating
        txtSDT.Text = ExExcel.TextFilter(txtSDT)
    End Sub
End Class
