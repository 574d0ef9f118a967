''' <summary>
''' Shows a document's report as HTML, under the branch, document type and number it was made for.
''' </summary>
Public Class ShowHTMLRpt
    Inherits Form

    Friend brancode As New TextBox With {.ReadOnly = True, .Width = 60}
    Friend doctype As New TextBox With {.ReadOnly = True, .Width = 80}
    Friend docno As New TextBox With {.ReadOnly = True, .Width = 160}
    Friend WebBrowser1 As New WebBrowser With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Report"
        Size = New Size(900, 700)
        StartPosition = FormStartPosition.CenterScreen
        Dim header As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
        header.Controls.AddRange(New Control() {brancode, doctype, docno})
        Controls.Add(WebBrowser1)
        Controls.Add(header)
    End Sub
End Class
