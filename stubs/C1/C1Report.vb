' Stand-in for the ComponentOne report engine (C1.C1Report): a plain banded report.
' A report has sections (Header, PageHeader, Detail, Footer, PageFooter) holding fields placed in
' twips (1/1440 inch). Load(xml or file, reportName) reads a simple report definition file:
'   <Reports>
'     <Report Name="TenBaoCao" Orientation="Portrait|Landscape" PaperSize="A4">
'       <Section Type="Header|PageHeader|Detail|Footer|PageFooter" Height="1200">
'         <Field Name="Tieu_de1" Text="..." Left="0" Top="0" Width="9000" Height="400"
'                Calculated="False" FontName="Times New Roman" FontSize="12" FontBold="True"
'                Align="CenterMiddle" BorderStyle="Solid" LineSlant="NoSlant" Format="dd/MM/yyyy" />
'       </Section>
'     </Report>
'   </Reports>
' DataSource.Recordset takes a DataTable or DataView; Document is a PrintDocument that lays out
' the sections, printing the Detail section once per data row (a calculated field's text is an
' expression: column names, "text" and numbers joined by & or +, IIF(column, a, b), Format(column, "dd/MM/yyyy"), Page, Pages,
' and Sum(...) over all rows), so a preview control shows it and it prints.
Option Strict Off

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Xml

Namespace Global.C1.C1Report

    Public Enum SectionTypeEnum
        Detail = 0
        Header = 1
        Footer = 2
        PageHeader = 3
        PageFooter = 4
    End Enum

    Public Enum FieldAlignEnum
        LeftTop = 0
        CenterMiddle = 4
        CenterCenter = 5
        RightMiddle = 6
    End Enum

    Public Enum LineSlantEnum
        NoSlant = 0
        Forward = 1
        Back = 2
        Slash = 3
        Vertical = 4
    End Enum

    Public Enum BorderStyleEnum
        Transparent = 0
        Solid = 1
    End Enum

    Public Enum OrientationEnum
        Portrait = 1
        Landscape = 2
    End Enum

    ''' <summary>Whether a calculated field adds its value up over the rows printed so far (there are no groups here).</summary>
    Public Enum RunningSumEnum
        None = 0
        Document = 2
    End Enum

    Public Enum AlignHorzEnum
        Near = 0
        Center = 1
        Far = 2
    End Enum

    ''' <summary>Font of a field; its parts can be set one by one.</summary>
    Public Class FieldFont
        Public Property Name As String = "Times New Roman"
        Public Property Size As Single = 11
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Private Shared ReadOnly Made As New Dictionary(Of String, Font)
        ''' <summary>The font, made once for each name, size and style and kept: libgdiplus may free a font family twice when fonts are made and freed by the thousand.</summary>
        Friend Function ToFont() As Font
            Dim st As FontStyle = FontStyle.Regular
            If Bold Then st = st Or FontStyle.Bold
            If Italic Then st = st Or FontStyle.Italic
            Dim key As String = Name & "|" & Size & "|" & st
            SyncLock Made
                If Not Made.ContainsKey(key) Then Made(key) = New Font(If(String.IsNullOrEmpty(Name), "Times New Roman", Name), If(Size > 0, Size, 11), st, GraphicsUnit.Point)
                Return Made(key)
            End SyncLock
        End Function
    End Class

    Public Class Field
        Friend Section As Section
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Align As FieldAlignEnum = FieldAlignEnum.LeftTop
        Public Property Font As New FieldFont
        Public Property Calculated As Boolean
        Public Property CanGrow As Boolean
        Public Property RunningSum As RunningSumEnum
        ''' <summary>Text angle in degrees (0 or 90/270 for vertical text).</summary>
        Public Property TextDirection As Integer
        Public Property LineSlant As LineSlantEnum = LineSlantEnum.NoSlant
        Public Property LineWidth As Double
        Public Property BorderStyle As BorderStyleEnum = BorderStyleEnum.Transparent
        Public Property BorderColor As Color = Color.Black
        Public Property Visible As Boolean = True
        ''' <summary>Format of a calculated field's value ("dd/MM/yyyy", "#,##0"...); empty prints it as it is.</summary>
        Public Property Format As String = ""
        ''' <summary>A report drawn inside this field's box.</summary>
        Public Property Subreport As C1Report
    End Class

    ''' <summary>Fields of one section, or (read only) of the whole report.</summary>
    Public Class FieldCollection
        Implements IEnumerable
        Private ReadOnly _report As C1Report
        Private ReadOnly _section As Section
        Friend ReadOnly List As New List(Of Field)
        Friend Sub New(ByVal report As C1Report, ByVal section As Section)
            _report = report : _section = section
        End Sub
        Private Function AllFields() As List(Of Field)
            If _section IsNot Nothing Then Return List
            Dim all As New List(Of Field)
            For Each s As Section In _report.Sections.List
                all.AddRange(s.Fields.List)
            Next
            Return all
        End Function
        Public ReadOnly Property Count() As Integer
            Get
                Return AllFields().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Field
            Get
                Return AllFields()(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                For Each f As Field In AllFields()
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Throw New ArgumentException("Không có trường " & name & " trong báo cáo")
            End Get
        End Property
        Public Function Contains(ByVal name As String) As Boolean
            If String.IsNullOrEmpty(name) Then Return False
            For Each f As Field In AllFields()
                If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
        ''' <summary>Adds a field to this section (positions and sizes in twips).</summary>
        Public Function Add(ByVal name As Object, ByVal text As Object, ByVal left As Double, ByVal top As Double, ByVal width As Double, ByVal height As Double) As Field
            Dim sec As Section = If(_section, _report.Sections(SectionTypeEnum.Detail))
            ' Names and texts often come straight from data rows: an empty value gives "".
            Dim f As New Field With {.Name = If(name Is Nothing OrElse name Is DBNull.Value, "", name.ToString()), _
                                     .Text = If(text Is Nothing OrElse text Is DBNull.Value, "", text.ToString()), _
                                     .Left = left, .Top = top, .Width = width, .Height = height, .Section = sec}
            sec.Fields.List.Add(f)
            Return f
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return AllFields().GetEnumerator()
        End Function
    End Class

    Public Class Section
        Private ReadOnly _fields As FieldCollection
        Private ReadOnly _type As SectionTypeEnum
        Friend Sub New(ByVal report As C1Report, ByVal type As SectionTypeEnum)
            _type = type
            _fields = New FieldCollection(report, Me)
        End Sub
        Public ReadOnly Property Type() As SectionTypeEnum
            Get
                Return _type
            End Get
        End Property
        Public ReadOnly Property Fields() As FieldCollection
            Get
                Return _fields
            End Get
        End Property
        ''' <summary>Height in twips; 0 means as high as its lowest field.</summary>
        Public Property Height As Double
        Public Property Visible As Boolean = True
        Friend Function BandHeight() As Double
            If Height > 0 Then Return Height
            Dim h As Double = 0
            For Each f As Field In _fields.List
                h = Math.Max(h, f.Top + f.Height)
            Next
            Return h
        End Function
    End Class

    Public Class SectionCollection
        Friend ReadOnly List As New List(Of Section)
        Friend Sub New(ByVal report As C1Report)
            For Each t As SectionTypeEnum In New SectionTypeEnum() {SectionTypeEnum.Header, SectionTypeEnum.PageHeader, SectionTypeEnum.Detail, SectionTypeEnum.PageFooter, SectionTypeEnum.Footer}
                List.Add(New Section(report, t))
            Next
        End Sub
        Default Public ReadOnly Property Item(ByVal type As SectionTypeEnum) As Section
            Get
                For Each s As Section In List
                    If s.Type = type Then Return s
                Next
                Throw New ArgumentException("Không có phần " & type.ToString())
            End Get
        End Property
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Public Class ReportDataSource
        ''' <summary>A DataTable, DataView or DataSet whose rows fill the Detail section.</summary>
        Public Property Recordset As Object
        Friend Function Rows() As List(Of Object)
            Dim result As New List(Of Object)
            Dim rs As Object = Recordset
            If TypeOf rs Is DataSet AndAlso CType(rs, DataSet).Tables.Count > 0 Then rs = CType(rs, DataSet).Tables(0)
            If TypeOf rs Is DataTable Then rs = CType(rs, DataTable).DefaultView
            If TypeOf rs Is DataView Then
                For Each drv As DataRowView In CType(rs, DataView)
                    result.Add(drv)
                Next
            End If
            Return result
        End Function
    End Class

    Public Class ReportLayout
        Public Property Orientation As OrientationEnum = OrientationEnum.Portrait
        Public Property PaperSize As PaperKind = PaperKind.A4
        ''' <summary>Page margins in twips.</summary>
        Public Property MarginLeft As Double = 720
        Public Property MarginTop As Double = 720
        Public Property MarginRight As Double = 720
        Public Property MarginBottom As Double = 720
    End Class

    <DesignerCategory("Code")> _
    Public Class C1Report
        Inherits Component
        Implements ISupportInitialize

        Private _sections As SectionCollection
        Private _fields As FieldCollection
        Private ReadOnly _dataSource As New ReportDataSource
        Private ReadOnly _layout As New ReportLayout
        Private _document As ReportDocument
        Private _reportName As String = ""
        Private _definition As String = ""

        Public Sub New()
            Clear()
        End Sub

        Public Sub Clear()
            _sections = New SectionCollection(Me)
            _fields = New FieldCollection(Me, Nothing)
        End Sub

        Public Property ReportName() As String
            Get
                Return _reportName
            End Get
            Set(ByVal value As String)
                _reportName = If(value, "")
                If _document IsNot Nothing Then _document.DocumentName = _reportName
            End Set
        End Property

        ''' <summary>Report definition saved with a form: the XML above (a Report or Reports element); other text is kept unread.</summary>
        Public Property ReportDefinition() As String
            Get
                Return _definition
            End Get
            Set(ByVal value As String)
                _definition = If(value, "")
                If _definition.TrimStart().StartsWith("<") Then
                    Try
                        Dim doc As New XmlDocument()
                        doc.XmlResolver = Nothing
                        doc.LoadXml(_definition)
                        Dim el As XmlElement = TryCast(doc.SelectSingleNode("//Report"), XmlElement)
                        If el IsNot Nothing Then LoadElement(el)
                    Catch ex As XmlException
                        ' Not a definition of this stand-in: kept as text only.
                    End Try
                End If
            End Set
        End Property

        Public ReadOnly Property Sections() As SectionCollection
            Get
                Return _sections
            End Get
        End Property
        Public ReadOnly Property Fields() As FieldCollection
            Get
                Return _fields
            End Get
        End Property
        Public ReadOnly Property DataSource() As ReportDataSource
            Get
                Return _dataSource
            End Get
        End Property
        Public ReadOnly Property Layout() As ReportLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>The printable document of this report (same object each time; laid out when printed).</summary>
        Public ReadOnly Property Document() As PrintDocument
            Get
                If _document Is Nothing Then _document = New ReportDocument(Me)
                _document.DocumentName = _reportName
                Return _document
            End Get
        End Property

        ''' <summary>Loads the report named reportName from a definition file.</summary>
        Public Sub Load(ByVal fileName As String, ByVal reportName As String)
            Dim doc As New XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(fileName)
            Load(doc, reportName)
        End Sub

        ''' <summary>Loads the report named reportName from a definition document.</summary>
        Public Sub Load(ByVal doc As XmlDocument, ByVal reportName As String)
            For Each node As XmlNode In doc.SelectNodes("//Report")
                Dim el As XmlElement = TryCast(node, XmlElement)
                If el IsNot Nothing AndAlso String.Equals(ElementName(el), reportName, StringComparison.OrdinalIgnoreCase) Then
                    LoadElement(el)
                    Return
                End If
            Next
            Throw New ArgumentException("Không tìm thấy báo cáo " & reportName & " trong tệp định nghĩa")
        End Sub

        Private Shared Function ElementName(ByVal el As XmlElement) As String
            If el.HasAttribute("Name") Then Return el.GetAttribute("Name")
            Dim n As XmlNode = el.SelectSingleNode("Name")
            If n IsNot Nothing Then Return n.InnerText
            Return ""
        End Function

        Private Shared Function Attr(ByVal el As XmlElement, ByVal name As String, ByVal def As String) As String
            If el.HasAttribute(name) Then Return el.GetAttribute(name)
            Return def
        End Function

        Private Shared Function Num(ByVal el As XmlElement, ByVal name As String) As Double
            Dim d As Double
            If Double.TryParse(Attr(el, name, "0"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End Function

        Private Shared Function Flag(ByVal el As XmlElement, ByVal name As String) As Boolean
            Dim v As String = Attr(el, name, "").Trim().ToLowerInvariant()
            Return v = "true" OrElse v = "1" OrElse v = "-1"
        End Function

        Private Shared Function EnumOf(Of T As Structure)(ByVal el As XmlElement, ByVal name As String, ByVal def As T) As T
            Dim v As T
            If [Enum].TryParse(Of T)(Attr(el, name, ""), True, v) Then Return v
            Return def
        End Function

        Private Sub LoadElement(ByVal el As XmlElement)
            Clear()
            _reportName = ElementName(el)
            _layout.Orientation = EnumOf(el, "Orientation", OrientationEnum.Portrait)
            _layout.PaperSize = EnumOf(el, "PaperSize", PaperKind.A4)
            For Each sn As XmlNode In el.SelectNodes("Section")
                Dim se As XmlElement = CType(sn, XmlElement)
                Dim sec As Section = _sections(EnumOf(se, "Type", SectionTypeEnum.Detail))
                sec.Height = Num(se, "Height")
                If se.HasAttribute("Visible") Then sec.Visible = Flag(se, "Visible")
                For Each fn As XmlNode In se.SelectNodes("Field")
                    Dim fe As XmlElement = CType(fn, XmlElement)
                    Dim f As Field = sec.Fields.Add(Attr(fe, "Name", ""), Attr(fe, "Text", ""), Num(fe, "Left"), Num(fe, "Top"), Num(fe, "Width"), Num(fe, "Height"))
                    f.Calculated = Flag(fe, "Calculated")
                    f.CanGrow = Flag(fe, "CanGrow")
                    f.Font.Name = Attr(fe, "FontName", f.Font.Name)
                    If fe.HasAttribute("FontSize") Then f.Font.Size = CSng(Num(fe, "FontSize"))
                    f.Font.Bold = Flag(fe, "FontBold")
                    f.Font.Italic = Flag(fe, "FontItalic")
                    f.Align = EnumOf(fe, "Align", FieldAlignEnum.LeftTop)
                    f.BorderStyle = EnumOf(fe, "BorderStyle", BorderStyleEnum.Transparent)
                    f.LineSlant = EnumOf(fe, "LineSlant", LineSlantEnum.NoSlant)
                    f.LineWidth = Num(fe, "LineWidth")
                    f.TextDirection = CInt(Num(fe, "TextDirection"))
                    If fe.HasAttribute("Visible") Then f.Visible = Flag(fe, "Visible")
                    f.Format = Attr(fe, "Format", "")
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Layout of the pages"
        ''' <summary>One thing to draw on a page, in hundredths of an inch.</summary>
        Friend Class DrawItem
            Public Field As Field
            Public Text As String
            Public Rect As RectangleF
            Public Record As Object
        End Class

        Private Const TwipsPerHundredth As Double = 14.4

        ''' <summary>
        ''' Value of a calculated field for one data row: column names, "quoted text" and numbers joined
        ''' by &amp; or +, IIF(column, a, b), Format(column, "dd/MM/yyyy"), Page and Pages; Sum(...) adds the value up over all rows.
        ''' </summary>
        Friend Shared Function Evaluate(ByVal expr As String, ByVal record As Object, ByVal rows As List(Of Object), ByVal page As Integer, ByVal pages As Integer) As String
            If String.IsNullOrEmpty(expr) Then Return ""
            Dim t As String = expr.Trim()
            If t.StartsWith("=") Then t = t.Substring(1).Trim()
            If t.Length > 5 AndAlso t.StartsWith("Sum(", StringComparison.OrdinalIgnoreCase) AndAlso t.EndsWith(")") Then
                Dim inner As String = t.Substring(4, t.Length - 5)
                Dim total As Double = 0
                For Each rec As Object In rows
                    Dim d As Double
                    If Double.TryParse(Convert.ToString(ValueOf(inner, rec, page, pages)), d) Then total += d
                Next
                Return total.ToString()
            End If
            Dim sb As New System.Text.StringBuilder()
            For Each p As String In SplitTop(t, "&+")
                Dim v As Object = ValueOf(p, record, page, pages)
                If v Is Nothing OrElse v Is DBNull.Value Then
                ElseIf TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then
                    sb.Append(CDate(v).ToString("dd/MM/yyyy"))
                Else
                    sb.Append(v.ToString())
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Splits at the given characters where they are outside quotes and brackets.</summary>
        Private Shared Function SplitTop(ByVal s As String, ByVal seps As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim cur As New System.Text.StringBuilder()
            Dim inQuote As Boolean = False
            Dim depth As Integer = 0
            For Each ch As Char In s
                If ch = """"c Then inQuote = Not inQuote
                If Not inQuote Then
                    If ch = "("c Then depth += 1
                    If ch = ")"c Then depth -= 1
                End If
                If Not inQuote AndAlso depth = 0 AndAlso seps.IndexOf(ch) >= 0 Then
                    parts.Add(cur.ToString()) : cur.Clear()
                Else
                    cur.Append(ch)
                End If
            Next
            parts.Add(cur.ToString())
            Return parts
        End Function

        ''' <summary>One term: "text", a number, IIF(cond, a, b), Page, Pages or a column of the row.</summary>
        Private Shared Function ValueOf(ByVal term As String, ByVal record As Object, ByVal page As Integer, ByVal pages As Integer) As Object
            Dim t As String = term.Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then t = t.Substring(1, t.Length - 2)
            If t.Length >= 2 AndAlso t.StartsWith("""") AndAlso t.EndsWith("""") Then Return t.Substring(1, t.Length - 2)
            If t.StartsWith("IIF(", StringComparison.OrdinalIgnoreCase) AndAlso t.EndsWith(")") Then
                Dim args As List(Of String) = SplitTop(t.Substring(4, t.Length - 5), ",")
                If args.Count = 3 Then
                    Dim c As Object = ValueOf(args(0), record, page, pages)
                    Dim truth As Boolean
                    If c Is Nothing OrElse c Is DBNull.Value Then
                        truth = False
                    ElseIf TypeOf c Is Boolean Then
                        truth = CBool(c)
                    Else
                        Dim d As Double
                        truth = If(Double.TryParse(c.ToString(), d), d <> 0, c.ToString() <> "")
                    End If
                    Return ValueOf(If(truth, args(1), args(2)), record, page, pages)
                End If
            End If
            If t.StartsWith("Format(", StringComparison.OrdinalIgnoreCase) AndAlso t.EndsWith(")") Then
                Dim args As List(Of String) = SplitTop(t.Substring(7, t.Length - 8), ",")
                Dim v As Object = ValueOf(args(0), record, page, pages)
                If args.Count = 2 AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(CStr(ValueOf(args(1), record, page, pages)), Nothing)
                Return v
            End If
            If String.Equals(t, "Page", StringComparison.OrdinalIgnoreCase) Then Return page
            If String.Equals(t, "Pages", StringComparison.OrdinalIgnoreCase) Then Return pages
            Dim drv As DataRowView = TryCast(record, DataRowView)
            If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(t) Then Return drv(t)
            Dim n As Double
            If Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n) Then Return t
            ' A name with no column (or no data row) prints as nothing.
            Return Nothing
        End Function

        ''' <summary>
        ''' How much a field grows past its box for a record: a CanGrow subreport field grows to its subreport's
        ''' laid-out height, a CanGrow text field to the height of its text wrapped as DrawPage writes it.
        ''' </summary>
        Private Shared Function Growth(ByVal f As Field, ByVal record As Object, ByVal rows As List(Of Object)) As Single
            If Not (f.Visible AndAlso f.CanGrow) Then Return 0
            Dim r As New RectangleF(0, 0, CSng(f.Width / TwipsPerHundredth), CSng(f.Height / TwipsPerHundredth))
            If f.Subreport IsNot Nothing Then
                Dim items As List(Of DrawItem) = f.Subreport.BuildPages(New RectangleF(0, 0, r.Width, Single.MaxValue / 4))(0)
                Return Math.Max(0, items.Select(Function(i) i.Rect.Bottom).DefaultIfEmpty().Max() - r.Height)
            End If
            Dim text As String = TextOf(f, record, rows, 1, 1)
            If String.IsNullOrEmpty(text) Then Return 0
            Using b As New Bitmap(1, 1)
                b.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(b), sf As StringFormat = FormatOf(f)
                    g.PageUnit = GraphicsUnit.Pixel
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    Dim tr As RectangleF = Inner(f, r)
                    Return Math.Max(0, g.MeasureString(text, f.Font.ToFont(), New SizeF(tr.Width, Single.MaxValue / 4), sf).Height - tr.Height)
                End Using
            End Using
        End Function

        ''' <summary>How far each field's bottom moves down in a band for a record: its own growth and that of the fields above it, which push it down;
        ''' a bordered field as high as the band grows with the band, so the cells of a row still meet, and another bordered field (a card's frame) as far as the fields within it move.</summary>
        Private Shared Function Growth(ByVal sec As Section, ByVal record As Object, ByVal rows As List(Of Object)) As Dictionary(Of Field, Single)
            Dim grow As Dictionary(Of Field, Single) = sec.Fields.List.ToDictionary(Function(o) o, Function(o) Growth(o, record, rows))
            For Each f As Field In sec.Fields.List.OrderBy(Function(o) o.Top)
                grow(f) += Pushed(sec, f, grow)
            Next
            Dim band As Single = grow.Values.DefaultIfEmpty().Max()
            For Each f As Field In sec.Fields.List
                If f.BorderStyle = BorderStyleEnum.Solid AndAlso f.Top <= 0 AndAlso f.Top + f.Height >= sec.BandHeight() Then
                    grow(f) = band
                ElseIf f.BorderStyle = BorderStyleEnum.Solid Then
                    grow(f) = sec.Fields.List.Where(Function(o) o IsNot f AndAlso o.Left >= f.Left AndAlso o.Left + o.Width <= f.Left + f.Width AndAlso o.Top >= f.Top AndAlso o.Top + o.Height <= f.Top + f.Height).Select(Function(o) grow(o)).Concat({grow(f)}).Max()
                End If
            Next
            Return grow
        End Function

        ''' <summary>How far a field is pushed down: as far as the bottom of the fields above it that it overlaps from side to side moves.</summary>
        Private Shared Function Pushed(ByVal sec As Section, ByVal f As Field, ByVal grow As Dictionary(Of Field, Single)) As Single
            Return sec.Fields.List.Where(Function(o) o IsNot f AndAlso f.Top >= o.Top + o.Height AndAlso f.Left < o.Left + o.Width AndAlso o.Left < f.Left + f.Width).Select(Function(o) grow(o)).DefaultIfEmpty().Max()
        End Function

        ''' <summary>Lays a band out for a record, with its fields' growth for that record (Growth).</summary>
        Private Shared Sub AddBand(ByVal page As List(Of DrawItem), ByVal sec As Section, ByVal x0 As Single, ByVal y As Single, ByVal record As Object, ByVal grow As Dictionary(Of Field, Single))
            For Each f As Field In sec.Fields.List
                If Not f.Visible Then Continue For
                Dim dy As Single = Pushed(sec, f, grow)
                Dim r As New RectangleF(x0 + CSng(f.Left / TwipsPerHundredth), y + CSng(f.Top / TwipsPerHundredth) + dy, CSng(f.Width / TwipsPerHundredth), CSng(f.Height / TwipsPerHundredth) + grow(f) - dy)
                page.Add(New DrawItem With {.Field = f, .Rect = r, .Record = record})
            Next
        End Sub

        ''' <summary>Splits the sections and data rows into pages of the given printable area.</summary>
        Friend Function BuildPages(ByVal area As RectangleF) As List(Of List(Of DrawItem))
            Dim pages As New List(Of List(Of DrawItem))
            Dim rows As List(Of Object) = _dataSource.Rows()
            Dim hdr As Section = _sections(SectionTypeEnum.Header), ph As Section = _sections(SectionTypeEnum.PageHeader)
            Dim det As Section = _sections(SectionTypeEnum.Detail), pf As Section = _sections(SectionTypeEnum.PageFooter)
            Dim ftr As Section = _sections(SectionTypeEnum.Footer)
            ' A band grows as much as its most growing field for the record.
            Dim Tall As Func(Of Section, Dictionary(Of Field, Single), Single) = Function(s, grow) CSng(s.BandHeight() / TwipsPerHundredth) + grow.Values.DefaultIfEmpty().Max()
            Dim H As Func(Of Section, Object, Single) = Function(s, rec) If(s.Visible, Tall(s, Growth(s, rec, rows)), 0.0F)
            Dim first As Object = If(rows.Count > 0, rows(0), Nothing)
            Dim page As List(Of DrawItem) = Nothing
            Dim y As Single
            Dim bottom As Single = area.Bottom - H(pf, first)
            Dim newPage As Action = Sub()
                                        If page IsNot Nothing AndAlso pf.Visible Then AddBand(page, pf, area.Left, bottom, first, Growth(pf, first, rows))
                                        page = New List(Of DrawItem)
                                        pages.Add(page)
                                        y = area.Top
                                        If ph.Visible Then AddBand(page, ph, area.Left, y, first, Growth(ph, first, rows)) : y += H(ph, first)
                                    End Sub
            newPage()
            If hdr.Visible Then
                ' The report header comes before the page header on the first page.
                Dim shift As Single = H(hdr, first)
                For Each it As DrawItem In page
                    it.Rect.Offset(0, shift)
                Next
                AddBand(page, hdr, area.Left, area.Top, first, Growth(hdr, first, rows))
                y += shift
            End If
            If det.Visible AndAlso H(det, first) > 0 Then
                Dim top As Single = area.Top + H(ph, first)
                For Each rec As Object In rows
                    ' The record's growth is measured once, for its height and its layout.
                    Dim grow As Dictionary(Of Field, Single) = Growth(det, rec, rows)
                    Dim hr As Single = Tall(det, grow)
                    If y + hr > bottom AndAlso y > top + 1 Then newPage()
                    AddBand(page, det, area.Left, y, rec, grow)
                    y += hr
                Next
            End If
            If ftr.Visible AndAlso H(ftr, first) > 0 Then
                If y + H(ftr, first) > bottom AndAlso y > area.Top + H(ph, first) + 1 Then newPage()
                AddBand(page, ftr, area.Left, y, first, Growth(ftr, first, rows))
                y += H(ftr, first)
            End If
            If pf.Visible Then AddBand(page, pf, area.Left, bottom, first, Growth(pf, first, rows))
            Return pages
        End Function

        ''' <summary>Draws one page of items.</summary>
        Friend Sub DrawPage(ByVal g As Graphics, ByVal items As List(Of DrawItem), ByVal pageNo As Integer, ByVal pageCount As Integer)
            Dim allRows As List(Of Object) = _dataSource.Rows()
            For Each it As DrawItem In items
                Dim f As Field = it.Field
                Dim r As RectangleF = it.Rect
                Dim lw As Single = Math.Max(1.0F, CSng(f.LineWidth / TwipsPerHundredth))
                If f.LineSlant <> LineSlantEnum.NoSlant Then
                    Using p As New Pen(f.BorderColor, lw)
                        Select Case f.LineSlant
                            Case LineSlantEnum.Forward, LineSlantEnum.Slash
                                If r.Width <= lw * 2 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom) Else g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Top)
                            Case LineSlantEnum.Back
                                If r.Width <= lw * 2 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom) Else g.DrawLine(p, r.Left, r.Top, r.Right, r.Bottom)
                            Case LineSlantEnum.Vertical
                                g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
                        End Select
                    End Using
                    Continue For
                End If
                If f.Subreport IsNot Nothing Then
                    DrawSubreport(g, f.Subreport, r)
                Else
                    Dim text As String = TextOf(f, it.Record, allRows, pageNo, pageCount)
                    If Not String.IsNullOrEmpty(text) Then
                        ' The accents stacked on a capital (Ổ, Ỗ, Ẳ) rise up to 2 px above the font's line, past a box as high as the text:
                        ' the text is cut 3 px above and below its box instead of at the box.
                        Dim st As Drawing2D.GraphicsState = g.Save()
                        g.IntersectClip(RectangleF.Inflate(r, 0, 3))
                        Using sf As StringFormat = FormatOf(f)
                            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
                            g.DrawString(text, f.Font.ToFont(), Brushes.Black, Inner(f, r), sf)
                        End Using
                        g.Restore(st)
                    End If
                End If
                If f.BorderStyle = BorderStyleEnum.Solid Then
                    Using p As New Pen(f.BorderColor, lw)
                        g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                    End Using
                End If
            Next
        End Sub

        ''' <summary>The text a field writes for a record.</summary>
        Friend Shared Function TextOf(ByVal f As Field, ByVal record As Object, ByVal rows As List(Of Object), ByVal page As Integer, ByVal pages As Integer) As String
            Dim text As String = If(f.Calculated, Evaluate(f.Text, record, rows, page, pages), f.Text)
            If f.Calculated AndAlso f.RunningSum <> RunningSumEnum.None AndAlso rows IsNot Nothing Then text = rows.Take(rows.IndexOf(record) + 1).Sum(Function(r) Val(Evaluate(f.Text, r, rows, page, pages))).ToString()
            Dim v As Object = If(f.Calculated AndAlso f.Format <> "", ValueOf(f.Text, record, page, pages), Nothing)
            If TypeOf v Is IFormattable Then text = CType(v, IFormattable).ToString(f.Format, Nothing)
            Return text
        End Function

        ''' <summary>How a field's text is placed in its box.</summary>
        Private Shared Function FormatOf(ByVal f As Field) As StringFormat
            Dim sf As New StringFormat()
            Select Case f.Align
                Case FieldAlignEnum.CenterMiddle, FieldAlignEnum.CenterCenter : sf.Alignment = StringAlignment.Center : sf.LineAlignment = StringAlignment.Center
                Case FieldAlignEnum.RightMiddle : sf.Alignment = StringAlignment.Far : sf.LineAlignment = StringAlignment.Center
                Case Else : sf.Alignment = StringAlignment.Near : sf.LineAlignment = StringAlignment.Near
            End Select
            If f.TextDirection = 90 OrElse f.TextDirection = 270 Then sf.FormatFlags = StringFormatFlags.DirectionVertical
            Return sf
        End Function

        ''' <summary>The box a field's text is written in: a bordered field's is 3 hundredths of an inch in from its sides.</summary>
        Private Shared Function Inner(ByVal f As Field, ByVal r As RectangleF) As RectangleF
            If f.BorderStyle = BorderStyleEnum.Solid AndAlso r.Width > 8 Then r.Inflate(-3, 0)
            Return r
        End Function

        ''' <summary>A subreport is laid out inside the field's box (its first page only); a line of its own on the box's edge (the last row's bottom border) is drawn whole.</summary>
        Private Shared Sub DrawSubreport(ByVal g As Graphics, ByVal sub1 As C1Report, ByVal r As RectangleF)
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.SetClip(RectangleF.Inflate(r, 1, 1))
            Dim pages As List(Of List(Of DrawItem)) = sub1.BuildPages(New RectangleF(r.X, r.Y, r.Width, Single.MaxValue / 4))
            If pages.Count > 0 Then sub1.DrawPage(g, pages(0), 1, 1)
            g.Restore(state)
        End Sub
#End Region

        ''' <summary>The report's pages for a preview: laid out once, each page drawn when it is shown.</summary>
        Friend Class PreviewPages
            Public Count As Integer
            Public Size As Size
            Public Render As Func(Of Integer, Bitmap)
        End Class

        ''' <summary>The report's paper (A4, A3 or A5, turned for landscape) in hundredths of an inch.</summary>
        Friend Function Paper() As Size
            Dim w As Integer = 827, h As Integer = 1169
            Select Case _layout.PaperSize
                Case PaperKind.A3 : w = 1169 : h = 1654
                Case PaperKind.A5 : w = 583 : h = 827
            End Select
            Return If(_layout.Orientation = OrientationEnum.Landscape, New Size(h, w), New Size(w, h))
        End Function

        ''' <summary>The part of the paper within the margins, in hundredths of an inch.</summary>
        Friend Function PrintableArea() As RectangleF
            Dim p As Size = Paper()
            Return New RectangleF(CSng(_layout.MarginLeft / TwipsPerHundredth), CSng(_layout.MarginTop / TwipsPerHundredth), _
                                  CSng(p.Width - (_layout.MarginLeft + _layout.MarginRight) / TwipsPerHundredth), CSng(p.Height - (_layout.MarginTop + _layout.MarginBottom) / TwipsPerHundredth))
        End Function

        ''' <summary>Lays the report out on its paper (one pixel per hundredth of an inch), without a printer.</summary>
        Friend Function PreparePreview() As PreviewPages
            Dim sheet As Size = Paper()
            Dim w As Integer = sheet.Width, h As Integer = sheet.Height
            Dim pages As List(Of List(Of DrawItem)) = BuildPages(PrintableArea())
            Return New PreviewPages With {.Count = pages.Count, .Size = New Size(w, h), .Render = _
                Function(i As Integer) As Bitmap
                    Dim b As New Bitmap(w, h)
                    b.SetResolution(100, 100)
                    Using g As Graphics = Graphics.FromImage(b)
                        g.Clear(Color.White)
                        g.PageUnit = GraphicsUnit.Pixel
                        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        DrawPage(g, pages(i), i + 1, pages.Count)
                    End Using
                    Return b
                End Function}
        End Function

        ''' <summary>Prints the report: pages are laid out when printing starts.</summary>
        Friend Class ReportDocument
            Inherits PrintDocument
            Private ReadOnly _report As C1Report
            Private _pages As List(Of List(Of DrawItem))
            Private _index As Integer

            Public Sub New(ByVal report As C1Report)
                _report = report
            End Sub

            Friend ReadOnly Property Report() As C1Report
                Get
                    Return _report
                End Get
            End Property

            Private Sub ApplyLayout(ByVal ps As PageSettings)
                ps.Landscape = (_report.Layout.Orientation = OrientationEnum.Landscape)
                Select Case _report.Layout.PaperSize
                    Case PaperKind.A4 : ps.PaperSize = New PaperSize("A4", 827, 1169)
                    Case PaperKind.A3 : ps.PaperSize = New PaperSize("A3", 1169, 1654)
                    Case PaperKind.A5 : ps.PaperSize = New PaperSize("A5", 583, 827)
                End Select
                ps.Margins = New Margins(CInt(_report.Layout.MarginLeft / TwipsPerHundredth), CInt(_report.Layout.MarginRight / TwipsPerHundredth), _
                                         CInt(_report.Layout.MarginTop / TwipsPerHundredth), CInt(_report.Layout.MarginBottom / TwipsPerHundredth))
            End Sub

            Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
                ApplyLayout(DefaultPageSettings)
                _pages = Nothing
                _index = 0
                MyBase.OnBeginPrint(e)
            End Sub

            Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
                ApplyLayout(e.PageSettings)
                MyBase.OnQueryPageSettings(e)
            End Sub

            Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
                MyBase.OnPrintPage(e)
                If _pages Is Nothing Then _pages = _report.BuildPages(e.MarginBounds)
                If _index < _pages.Count Then _report.DrawPage(e.Graphics, _pages(_index), _index + 1, _pages.Count)
                _index += 1
                e.HasMorePages = _index < _pages.Count
            End Sub
        End Class

    End Class

End Namespace
