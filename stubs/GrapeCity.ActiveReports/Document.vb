' Stand-in for the GrapeCity ActiveReports report engine and viewer (a renderer, not rebuilt): the document of
' laid-out pages, the printer (writes page images) and the viewer control. Written from its callers; not the vendor's code.
Imports GrapeCity.ActiveReports.Document

Namespace GrapeCity.ActiveReports.Document.Section
    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum
End Namespace

Namespace GrapeCity.ActiveReports.Document

    Public Class Printer
        Public Property Landscape As Boolean
    End Class

    ''' <summary>A text (Text not Nothing) or a line from (X, Y) to (X + W, Y + H); inches on the page.</summary>
    Public Structure PageItem
        Public Text As String
        Public X, Y, W, H As Single
        Public Style As String
    End Structure

    Public Class Page
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
        Public ReadOnly Property Items As New List(Of PageItem)

        Friend Sub New(size As SizeF)
            Width = size.Width
            Height = size.Height
        End Sub

        Friend Sub Add(items As List(Of PageItem), top As Single)
            For Each it In items
                it.Y += top
                Me.Items.Add(it)
            Next
        End Sub

        ''' <summary>Draws the page at the graphics' resolution, its top-left corner at the origin.</summary>
        Public Sub Draw(g As Graphics)
            Dim d = g.DpiX
            g.FillRectangle(Brushes.White, 0, 0, Width * d, Height * d)
            For Each it In Items
                If it.Text Is Nothing Then
                    g.DrawLine(Pens.Black, it.X * d, it.Y * d, (it.X + it.W) * d, (it.Y + it.H) * d)
                    Continue For
                End If
                Dim st = If(it.Style, "")
                Dim m = Text.RegularExpressions.Regex.Match(st, "font-size:\s*([\d.]+)pt")
                Dim size = If(m.Success, Single.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), 10.0F)
                Using f As New Font(FontFamily.GenericSansSerif, size, If(st.Contains("bold"), FontStyle.Bold, FontStyle.Regular)),
                      sf As New StringFormat()
                    sf.Alignment = If(st.Contains("text-align: right"), StringAlignment.Far,
                                      If(st.Contains("text-align: center"), StringAlignment.Center, StringAlignment.Near))
                    Dim lineH = f.GetHeight(g)
                    If it.H * d < 2 * lineH Then sf.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
                    g.DrawString(it.Text, f, Brushes.Black, New RectangleF(it.X * d, it.Y * d, it.W * d, Math.Max(it.H * d, lineH)), sf)
                End Using
            Next
        End Sub
    End Class

    Public Class SectionDocument
        Public ReadOnly Property Pages As New List(Of Page)
        Public ReadOnly Property Printer As New Printer

        ''' <summary>The printer stand-in: writes each page as a PNG into the folder named by the environment
        ''' variable H0322WS_PRINT_DIR, else the "print" folder beside the program.</summary>
        Public Sub Print()
            Const Dpi = 100
            Dim dir = Environment.GetEnvironmentVariable("H0322WS_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "print")
            IO.Directory.CreateDirectory(dir)
            Dim stamp = Now.ToString("yyyyMMdd_HHmmss_fff")
            For i = 0 To Pages.Count - 1
                Using bmp As New Bitmap(CInt(Pages(i).Width * Dpi), CInt(Pages(i).Height * Dpi))
                    bmp.SetResolution(Dpi, Dpi)
                    Using g = Graphics.FromImage(bmp)
                        Pages(i).Draw(g)
                    End Using
                    bmp.Save(IO.Path.Combine(dir, $"{stamp}_{i + 1:000}.png"), Imaging.ImageFormat.Png)
                End Using
            Next
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Viewer.Win
    ''' <summary>Shows the document's pages one under another in a scrollable panel.</summary>
    Public Class Viewer
        Inherits Panel
        Private mDocument As SectionDocument

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = Color.DimGray
        End Sub

        Public Property Document As SectionDocument
            Get
                Return mDocument
            End Get
            Set(value As SectionDocument)
                mDocument = value
                AutoScrollPosition = Point.Empty
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mDocument Is Nothing Then Return
            Const Gap = 10
            Dim dpi = e.Graphics.DpiX, y = Gap, w = 0
            For Each p In mDocument.Pages
                Dim state = e.Graphics.Save()
                e.Graphics.TranslateTransform(AutoScrollPosition.X + Gap, AutoScrollPosition.Y + y)
                p.Draw(e.Graphics)
                e.Graphics.Restore(state)
                y += CInt(p.Height * dpi) + Gap
                w = Math.Max(w, CInt(p.Width * dpi) + 2 * Gap)
            Next
            Dim size As New Drawing.Size(w, y)
            If AutoScrollMinSize <> size Then AutoScrollMinSize = size
        End Sub
    End Class
End Namespace
