' Lets the user choose an installed printer and one of four paper formats, stores them in
' db.PrintCfg, and saves the whole db object to config.bin beside the executable with
' BinaryFormatter. Loading fills both combo boxes and shows the saved printer and paper, or
' placeholder text when paperSet is false. Button1 checks that both boxes have a selection, calls
' the size method that matches the chosen paper, saves the file, shows a confirmation dialog and
' closes the form.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports Fenvaza.Connecting

Public Class PrinterSetting

    Private Sub PrinterSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each p As String In PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(p)
        Next
        cmbPaper.Items.Add("A5")
        cmbPaper.Items.Add("K80")
        cmbPaper.Items.Add("K75")
        cmbPaper.Items.Add("K57")

        If db.PrintCfg.paperSet = False Then
            ' Placeholder text is not a list item, so SelectedIndex stays -1 and Button1 refuses
            ' to save until the user picks real entries.
            cmbPrinter.Text = "<Chưa thiết lập>"
            cmbPaper.Text = "<Chưa thiết lập>"
        Else
            cmbPrinter.Text = db.PrintCfg.nameOfPrinter
            cmbPaper.Text = db.PrintCfg.paperType
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If cmbPrinter.SelectedIndex = -1 Then
            Dim a As New frmDialog("Bạn chưa chọn loại máy in để sử dụng")
        ElseIf cmbPaper.SelectedIndex = -1 Then
            Dim a As New frmDialog("Bạn chưa chọn khổ giấy để in hóa đơn")
        Else
            db.PrintCfg.nameOfPrinter = cmbPrinter.Text
            Select Case cmbPaper.Text
                Case "A5"
                    db.PrintCfg.A5Size()
                Case "K80"
                    db.PrintCfg.K80Size()
                Case "K75"
                    db.PrintCfg.K75Size()
                Case "K57"
                    db.PrintCfg.K57Size()
                Case Else
            End Select
            'Save any change to config file
            Dim configFile As New FileStream(My.Application.Info.DirectoryPath & "\config.bin", FileMode.Create)
            ' FileMode.Create empties any existing config.bin, so the newly serialized db fully
            ' replaces the previous settings.
            Dim formatter As New BinaryFormatter
            formatter.Serialize(configFile, db)
            configFile.Close()

            Dim b As New frmDialog("Sử dụng máy in [" & db.PrintCfg.nameOfPrinter & "]" & vbNewLine & "Khổ giấy [" & db.PrintCfg.paperType & "]")
            Me.Close()
        End If
    End Sub
End Class
