' Stand-in for the GrapeCity ActiveReports report engine (a renderer, not rebuilt): runs a SectionReport's own code
' (DataInitialize, FetchData, the sections' Format/BeforePrint) and lays the printed sections out on pages as plain
' text of each control at its Left/Top. Written from its callers; not the vendor's code.
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    Public Class Field
        Public Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>The report's fields by name (case-insensitive).</summary>
    Public Class FieldCollection
        Inherits Dictionary(Of String, Field)
        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub
        Public Overloads Sub Add(name As String)
            Me(name) = New Field With {.Name = name}
        End Sub
    End Class

    Public Class Margins
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
        Public Property Left As Single = 1
        Public Property Right As Single = 1
    End Class

    ''' <summary>Paper size and margins in inches.</summary>
    Public Class PageSettings
        Public Property DefaultPaperSize As Boolean = True
        Public ReadOnly Property Margins As New Margins
        Public Property Orientation As PageOrientation
        Public Property PaperWidth As Single = 8.5
        Public Property PaperHeight As Single = 11
        Public Property PaperKind As Drawing.Printing.PaperKind
    End Class

    Public Class SectionReport
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            Public Property EOF As Boolean
        End Class

        Public Event DataInitialize As EventHandler
        Public Event FetchData(sender As Object, eArgs As FetchEventArgs)

        Public ReadOnly Property Sections As New List(Of Section)
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property PageSettings As New PageSettings
        ''' <summary>
        ''' The rules kept here are never applied: only each control's own Style string reaches the
        ''' page. ActiveReports instead styles controls from these named rules.
        ''' </summary>
        Public ReadOnly Property StyleSheet As New List(Of DDCssLib.StyleSheetRule)
        Public ReadOnly Property Document As New SectionDocument
        ''' <summary>A DataTable whose rows feed the fields; Nothing when FetchData feeds them.</summary>
        Public Property DataSource As Object
        Public Property MasterReport As Boolean
        Public Property PrintWidth As Single

        Private mRow As Integer
        Private mPage As Page
        Private mY As Single
        Private mBreak As Boolean
        Private mSums As Dictionary(Of TextBox, Decimal)
        Private ReadOnly mOpen As New List(Of GroupHeader)
        Private ReadOnly mRepeat As New Dictionary(Of Section, List(Of PageItem))

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Builds the document's pages: one detail per record, group headers/footers when the key changes.</summary>
        Public Sub Run()
            Document.Pages.Clear()
            mPage = Nothing : mBreak = False : mRow = 0 : mOpen.Clear()
            Dim heads = Sections.OfType(Of GroupHeader)().ToList()
            Dim foots = Sections.OfType(Of GroupFooter)().Reverse().ToList()   ' foots(i) closes heads(i)
            Dim detail = Sections.OfType(Of Detail)().FirstOrDefault()
            mSums = Sections.SelectMany(Function(s) s.Controls.OfType(Of TextBox)()).
                Where(Function(b) b.SummaryType = SummaryType.SubTotal).ToDictionary(Function(b) b, Function(b) 0D)

            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Dim more = Fetch()
            Dim keys = heads.Select(Function(h) Value(h.DataField)).ToList()
            Dim level = 0
            Do While more
                For Each h In heads.Skip(level)
                    For Each b In mSums.Keys.Where(Function(x) x.SummaryGroup = h.Name).ToList()
                        mSums(b) = 0
                    Next
                    Print(h, Snapshot())
                    mOpen.Add(h)
                Next
                For Each b In mSums.Keys.ToList()
                    mSums(b) += Num(Value(b.DataField))
                Next
                If detail IsNot Nothing Then Print(detail, Snapshot())

                ' The next record is read before the footers print; they show the group's last record.
                Dim last = Snapshot()
                more = Fetch()
                level = 0
                If more Then
                    level = heads.Count
                    For i = heads.Count - 1 To 0 Step -1
                        Dim k = Value(heads(i).DataField)
                        If Not Equals(k, keys(i)) Then level = i
                        keys(i) = k
                    Next
                End If
                For i = heads.Count - 1 To level Step -1
                    If i < foots.Count Then Print(foots(i), last)
                    mOpen.RemoveAt(i)
                Next
            Loop
            EndPage()
        End Sub

        Private Function Fetch() As Boolean
            ' Only a DataTable is read. Any other DataSource, such as a DataView or DataSet that
            ' ActiveReports also binds, gives no rows here, and FetchData alone must then supply
            ' the fields.
            Dim t = TryCast(DataSource, DataTable)
            Dim e As New FetchEventArgs With {.EOF = t Is Nothing OrElse mRow >= t.Rows.Count}
            If Not e.EOF Then
                For Each c As DataColumn In t.Columns
                    If Not Fields.ContainsKey(c.ColumnName) Then Fields.Add(c.ColumnName)
                    Fields(c.ColumnName).Value = t.Rows(mRow)(c)
                Next
                mRow += 1
            End If
            RaiseEvent FetchData(Me, e)
            Return Not e.EOF
        End Function

        Private Function Value(name As String) As Object
            Return If(name IsNot Nothing AndAlso Fields.ContainsKey(name), Fields(name).Value, Nothing)
        End Function

        Private Function Snapshot() As Dictionary(Of String, Object)
            Return Fields.ToDictionary(Function(p) p.Key, Function(p) p.Value.Value, StringComparer.OrdinalIgnoreCase)
        End Function

        Private Shared Function Num(v As Object) As Decimal
            Dim d As Decimal
            Decimal.TryParse(Convert.ToString(v), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d)
            Return d
        End Function

        Private Shared Function Fmt(v As Object, format As String) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim f = TryCast(v, IFormattable)
            If f IsNot Nothing AndAlso Not String.IsNullOrEmpty(format) Then Return f.ToString(format, Nothing)
            Return v.ToString()
        End Function

        ''' <summary>Fills bound controls (subtotals from their sums) and raises Format and BeforePrint.</summary>
        Private Sub Prepare(s As Section, values As Dictionary(Of String, Object))
            For Each t In s.Controls.OfType(Of TextControl)()
                Dim b = TryCast(t, TextBox)
                If b IsNot Nothing AndAlso b.SummaryType = SummaryType.SubTotal Then
                    t.Text = Fmt(mSums(b), b.OutputFormat)
                ElseIf Not String.IsNullOrEmpty(t.DataField) AndAlso values.ContainsKey(t.DataField) Then
                    t.Text = Fmt(values(t.DataField), b?.OutputFormat)
                End If
            Next
            s.RaiseFormatAndBeforePrint()
        End Sub

        Private Sub Print(s As Section, values As Dictionary(Of String, Object))
            Prepare(s, values)
            ' The page break weighs only the section's fixed Height. KeepTogether and
            ' GroupKeepTogether are never consulted, whereas ActiveReports moves a section or a
            ' group that would split onto the next page.
            If mPage Is Nothing OrElse mBreak OrElse mY + s.Height > Bottom() Then StartPage(s)
            Dim items = Render(s)
            mPage.Add(items, mY)
            mY += s.Height
            mRepeat(s) = items
            If s.NewPage = NewPage.After Then mBreak = True
        End Sub

        ''' <summary>The visible controls as page items relative to the section's top.</summary>
        Private Function Render(s As Section) As List(Of PageItem)
            Dim items As New List(Of PageItem)
            Dim x0 = PageSettings.Margins.Left
            For Each c In s.Controls.Where(Function(x) x.Visible)
                Dim t = TryCast(c, TextControl), ln = TryCast(c, Line)
                If t IsNot Nothing Then
                    ' Each text keeps its designed Height because CanGrow is ignored. Text longer
                    ' than its box gets no extra room, unlike in ActiveReports, and the section's
                    ' height never changes.
                    items.Add(New PageItem With {.Text = t.Text, .X = x0 + t.Left, .Y = t.Top, .W = t.Width, .H = t.Height, .Style = t.Style})
                ElseIf ln IsNot Nothing Then
                    items.Add(New PageItem With {.X = x0 + ln.X1, .Y = ln.Y1, .W = ln.X2 - ln.X1, .H = ln.Y2 - ln.Y1})
                End If
            Next
            Return items
        End Function

        Private Function PageSize() As Drawing.SizeF
            With PageSettings
                If .Orientation = PageOrientation.Landscape Then Return New Drawing.SizeF(.PaperHeight, .PaperWidth)
                Return New Drawing.SizeF(.PaperWidth, .PaperHeight)
            End With
        End Function

        Private Function Bottom() As Single
            Dim pf = Sections.OfType(Of PageFooter)().FirstOrDefault()
            Return PageSize().Height - PageSettings.Margins.Bottom - If(pf Is Nothing, 0, pf.Height)
        End Function

        ''' <summary>Closes the page and opens the next: page header, then the open groups' headers that repeat.</summary>
        Private Sub StartPage(current As Section)
            EndPage()
            mPage = New Page(PageSize())
            Document.Pages.Add(mPage)
            mBreak = False
            mY = PageSettings.Margins.Top
            Dim ph = Sections.OfType(Of PageHeader)().FirstOrDefault()
            If ph IsNot Nothing Then
                Prepare(ph, Snapshot())
                mPage.Add(Render(ph), mY)
                mY += ph.Height
            End If
            For Each h In mOpen.Where(Function(x) x IsNot current AndAlso x.RepeatStyle = RepeatStyle.All)
                mPage.Add(mRepeat(h), mY)
                mY += h.Height
            Next
        End Sub

        Private Sub EndPage()
            Dim pf = Sections.OfType(Of PageFooter)().FirstOrDefault()
            If mPage Is Nothing OrElse pf Is Nothing Then Return
            Prepare(pf, Snapshot())
            mPage.Add(Render(pf), Bottom())
        End Sub

    End Class

End Namespace
