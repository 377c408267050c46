' Serializable holder that bundles a local report and its data table with the printer name, paper
' type, paper size and copy count to print with.
Imports Fenvaza
Namespace Global.Brirerex
<Serializable()>
Public Class TransPrint
    Public report1 As Microsoft.Reporting.WinForms.LocalReport

    Public dtv As DataTable

    Public setting_PrintCfg_paperType As String

    Public setting_PrintCfg_nameOfPrinter As String

    Public setting_PrintCfg_pcopy As Integer

    Public setting_PrintCfg_paperWidth As Integer

    Public setting_PrintCfg_paperHeight As Integer
End Class
End Namespace
