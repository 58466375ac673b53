''' <summary>
''' Window that shows one report. The callers fill RptViewer, set Text and show it with
''' ShowDialog(owner).
''' </summary>
Public Class frmReportView

End Class
