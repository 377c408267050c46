Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
''' <summary>
''' Registers the paid offline edition by checking a user-entered key against a serial number. On
''' load a Loading run with the "getlicense" command supplies the serial and an id, and Regx
''' compares the key with that serial character by character. A passing key updates the shared mtp
''' object, saves it to multiDB1.bin, reloads the Dsquaythuoc rows into mtp.dbSelected and rebuilds
''' the menuMulti menu on the Fenvaza form.
''' </summary>
Public Class Register
    Dim id As String
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://pharmacy-app.example/contact/")
    End Sub

    Private Sub Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ld As New Loading(True)
        ld.Command = "getlicense"
        ld.RunLoadModal()
        ' No serial can be read (no CPU id here): nothing to register against, the window closes.
        If Loading.runErr Then
            MessageBox.Show(ErrManagement.Err, "Lỗi:", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If
        ' Loading.agr is split on spaces and must hold at least two words: the serial first, then
        ' the id kept for btnReg_Click.
        Dim str As String() = Split(Loading.agr)
        Me.txtSerial.Text = str(0)
        Me.id = str(1)
    End Sub

    Private Function Regx() As Boolean
        Dim tail As Integer = 8
        Dim str As String = "YACTV5IUJFQS1KH69708N42WEGZMLRXPOB3D"
        Dim i, j, k, m As Integer
        Dim key As String = Me.txtKey.Text.Trim
        Dim s As String = Me.txtSerial.Text
        Dim strArray() As String = Split(s, "-")
        Dim ia1(strArray.Length - 1) As Integer

        ' Each dash-separated serial group gives one character, the first for even groups and the
        ' second for odd ones, and ia1 stores its position in the 36-character alphabet, or -1 if
        ' it is absent.
        For i = 0 To strArray.Length - 1
            If i Mod 2 = 0 Then
                strArray(i) = strArray(i).Substring(0, 1)
            Else
                strArray(i) = strArray(i).Substring(1, 1)
            End If
            ia1(i) = str.IndexOf(strArray(i))
        Next
        If key.Length() < 2 Then
            Return False
        Else
            ' The first two key characters are ignored and dots are removed, so the remaining
            ' characters must number exactly as many as the serial groups.
            key = key.Substring(2).Replace(".", "")
            Dim ia2(key.Length() - 1) As Integer
            For j = 0 To key.Length() - 1
                ia2(j) = str.IndexOf(key(j))
            Next
            If ia1.Length <> ia2.Length Then
                Return False
            Else
                ' Each key character must sit 8 places after its serial character, wrapping at 36:
                ' serial index 3 needs key index 11, while serial index 30 needs key index 2,
                ' since 2 becomes 38 and 38 - 30 = 8.
                For k = 0 To ia1.Length() - 1
                    If ia2(k) < ia1(k) Then
                        ia2(k) = ia2(k) + 35 + 1
                    End If
                    If ia2(k) - ia1(k) <> tail Then
                        Return False
                    End If
                Next

                Return True
            End If
        End If

    End Function

    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        If Me.txtKey.Text.Trim = "" Then
            Return
        End If
        If Regx() Then
            mtp.multiFuction = True
            mtp.cpu_id = Encrypt.md5(Me.id)
            Fenvaza.menuRegister.Text = "Bản offline đã trả phí"
            Fenvaza.menuRegister.Enabled = False
            ' FileMode.Create overwrites any earlier file, so the saved mtp carries the new
            ' multiFuction flag and hashed id.
            Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\" & "multiDB1.bin", FileMode.Create)
            Dim MySerializer As New BinaryFormatter
            MySerializer.Serialize(fs, mtp)
            fs.Close()
            Me.Close()
            Dim dl As New frmDialog("Đã đăng ký thành công. Cám ơn bạn đã ủng hộ bản trả phí!")

            cmd.CommandText = "select * from Dsquaythuoc"
            dtreader = cmd.ExecuteReader()

            ' Every database row is loaded with its selection flag at "0", and then only the entry
            ' at mtp.sel is marked "1".
            mtp.StartDim()
            Dim i As Integer = 0
            While dtreader.Read()
                mtp.n = i
                mtp.dbSelected(0, i) = dtreader(1).ToString
                mtp.dbSelected(3, i) = dtreader(0).ToString
                mtp.dbSelected(1, i) = dtreader(2).ToString
                mtp.dbSelected(2, i) = dtreader(3).ToString
                mtp.dbSelected(4, i) = "0"
                mtp.dbSelected(5, i) = dtreader(4).ToString
                mtp.dbSelected(6, i) = dtreader(5).ToString
                mtp.dbSelected(7, i) = dtreader(6).ToString
                mtp.dbSelected(8, i) = dtreader(7).ToString
                i = i + 1
            End While
            dtreader.Close()

            mtp.dbSelected(4, mtp.sel) = "1"
            mtp.SetDB()
            Dim tsep As ToolStripSeparator = Fenvaza.ToolStripSeparator2
            Dim editms2 As ToolStripMenuItem = Fenvaza.EditMenuItem
            Fenvaza.menuMulti.DropDownItems.Clear()
            ' Each column of dbSelected becomes one menu item, named from row 2 and labelled from
            ' row 1. It is checked when row 4 is "1" and hidden when row 5 is "1".
            For i = 0 To mtp.dbSelected.GetLength(1) - 1
                Dim tsm As New ToolStripMenuItem(mtp.dbSelected(1, i), Nothing, Nothing, mtp.dbSelected(2, i))
                Fenvaza.menuMulti.DropDownItems.Add(tsm)
                If mtp.dbSelected(4, i) = "1" Then
                    tsm.Checked = True
                End If
                If mtp.dbSelected(5, i) = "1" Then
                    tsm.Visible = False
                End If
            Next

            ' Clear removed the separator and edit item as well, so they are added back after the
            ' database entries.
            Fenvaza.menuMulti.DropDownItems.Add(tsep)
            Fenvaza.menuMulti.DropDownItems.Add(editms2)
            For Each tm As ToolStripMenuItem In Fenvaza.menuMulti.DropDownItems
                If tm.Checked Then
                    Fenvaza.tsQuaythuoc.Text = tm.Text
                    Exit For
                End If
            Next
        Else
            Dim dl As New frmDialog("Mã số đăng ký không đúng")
        End If

    End Sub
End Class
