' Stand-in for Microsoft.Reporting.WinForms (ReportViewer is a renderer and is not rebuilt here).
' It draws the values of a report file's textboxes for the rows of its data set as plain text on
' a white page, so that labels and receipts can be printed and looked at.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly page As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize}

    Public Sub New()
        AutoScroll = True
        Controls.Add(page)
    End Sub

    Public Property DocumentMapWidth As Integer
    Public ReadOnly Property ServerReport As New ServerReport
    Public ReadOnly Property LocalReport As New LocalReport

    ''' <summary>Shows the rendered page when the viewer is visible and has a report file.</summary>
    Public Sub RefreshReport()
        If Not Visible OrElse String.IsNullOrEmpty(LocalReport.ReportPath) Then Return
        Using ms As New MemoryStream(LocalReport.Render("Image", Nothing))
            page.Image = New Bitmap(ms)
        End Using
    End Sub
End Class

Public Class ServerReport
    Public Property BearerToken As String
End Class

Public Class ReportDataSource
    Public Sub New(name As String, value As Object)
        Me.Name = name
        Me.Value = value
    End Sub

    Public Property Name As String
    Public Property Value As Object
End Class

Public Class LocalReport
    Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
    Public Property ReportPath As String

    ''' <summary>
    ''' Renders the report as a PNG page of deviceInfo's PageWidth x PageHeight inches at DpiX x DpiY
    ''' (without deviceInfo: the report's own page size at 96 dpi). Textboxes that read a field
    ''' through First(...), and literal ones, are drawn once; a table row that reads a plain field
    ''' is drawn for every data row.
    ''' </summary>
    Public Function Render(format As String, deviceInfo As String) As Byte()
        Dim report = XDocument.Load(ReportPath)
        Dim dataSetName = report.Descendants().First(Function(x) x.Name.LocalName = "DataSet").Attribute("Name").Value
        Dim source = DataSources.FirstOrDefault(Function(ds) ds.Name = dataSetName)
        If source Is Nothing Then
            Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & dataSetName & "'.")
        End If
        Dim rows = DirectCast(source.Value, DataTable).Rows.Cast(Of DataRow)().ToList()
        ' A table row is one line; other textboxes are a line each.
        Dim lines As New List(Of String)
        Dim units = report.Descendants().Where(Function(x) x.Name.LocalName = "TablixRow" OrElse
                        (x.Name.LocalName = "Textbox" AndAlso Not x.Ancestors().Any(Function(a) a.Name.LocalName = "TablixRow")))
        For Each unit In units
            Dim values = unit.Descendants().Where(Function(x) x.Name.LocalName = "Value" AndAlso x.Parent.Name.LocalName = "TextRun").Select(Function(x) x.Value).ToList()
            Dim perRow = values.Any(Function(v) v.StartsWith("=Fields!"))
            For Each row In If(perRow, rows, New List(Of DataRow) From {rows.FirstOrDefault()})
                lines.Add(String.Join("   ", values.Select(Function(v) Evaluate(v, row))))
            Next
        Next

        Dim info = If(deviceInfo Is Nothing, report.Root, XElement.Parse(deviceInfo))
        Dim setting = Function(name As String, fallback As Single) As Single
                          Dim node = info.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = name)
                          Return If(node Is Nothing, fallback, Single.Parse(node.Value.Replace("in", ""), CultureInfo.InvariantCulture))
                      End Function
        Dim widthIn = setting("PageWidth", 8.5F), heightIn = setting("PageHeight", 11.0F)
        Dim dpiX = setting("DpiX", 96), dpiY = setting("DpiY", 96)

        Using bmp As New Bitmap(CInt(widthIn * dpiX), CInt(heightIn * dpiY))
            bmp.SetResolution(dpiX, dpiY)
            Using g = Graphics.FromImage(bmp), font As New Font(FontFamily.GenericSansSerif, Math.Min(10.0F, heightIn * 72 / Math.Max(lines.Count, 1) / 1.3F))
                g.Clear(Color.White)
                Dim y As Single = 0
                For Each line In lines
                    g.DrawString(line, font, Brushes.Black, 0, y)
                    y += font.GetHeight(g)
                Next
            End Using
            Using ms As New MemoryStream()
                bmp.Save(ms, ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Using
    End Function

    Private Shared Function Evaluate(expression As String, row As DataRow) As String
        If Not expression.StartsWith("=") Then Return expression
        Dim field = Regex.Match(expression, "Fields!(\w+)\.Value")
        If Not field.Success OrElse row Is Nothing Then Return ""
        Return Convert.ToString(row(field.Groups(1).Value))
    End Function
End Class
