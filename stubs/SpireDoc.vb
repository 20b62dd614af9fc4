' Small replacement for Spire.Doc (not served here), with only the members that
' FrmSubmitComputer.SubmitWord calls. It reads the .docx for real through DocumentFormat.OpenXml:
' lengths are in points, as Spire.Doc gives them.
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Global.Spire.Doc

    Public Enum FileFormat
        Docx = 27
    End Enum

    Public Class Document
        Public ReadOnly Property Sections As New List(Of Section)

        ''' <summary>
        ''' The format argument is ignored and the file is always opened as a .docx package, unlike
        ''' Spire.Doc, which reads the file in the given format.
        ''' </summary>
        Public Sub LoadFromFileInReadMode(fileName As String, format As FileFormat)
            Sections.Clear()
            Using doc As WordprocessingDocument = WordprocessingDocument.Open(fileName, False)
                Dim main As MainDocumentPart = doc.MainDocumentPart
                Dim styles As New Documents.StyleReader(main)
                Dim section As New Section
                For Each p As W.Paragraph In main.Document.Body.Elements(Of W.Paragraph)()
                    section.Paragraphs.Add(New Documents.Paragraph(p, styles))
                    If p.ParagraphProperties IsNot Nothing AndAlso p.ParagraphProperties.SectionProperties IsNot Nothing Then
                        section.Load(p.ParagraphProperties.SectionProperties, main, styles)
                        Sections.Add(section)
                        section = New Section
                    End If
                Next
                section.Load(main.Document.Body.GetFirstChild(Of W.SectionProperties)(), main, styles)
                Sections.Add(section)
            End Using
        End Sub

        Public Sub Close()
            Sections.Clear()
        End Sub
    End Class

    Public Class Section
        Public ReadOnly Property Paragraphs As New List(Of Documents.Paragraph)
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property HeadersFooters As New HeadersFooters

        Friend Sub Load(props As W.SectionProperties, main As MainDocumentPart, styles As Documents.StyleReader)
            If props Is Nothing Then Return
            Dim size As W.PageSize = props.GetFirstChild(Of W.PageSize)()
            If size IsNot Nothing Then PageSetup.PageSize = New SizeF(Points(size.Width), Points(size.Height))
            Dim margin As W.PageMargin = props.GetFirstChild(Of W.PageMargin)()
            If margin IsNot Nothing Then
                PageSetup.Margins.Left = Points(margin.Left)
                PageSetup.Margins.Right = Points(margin.Right)
                PageSetup.Margins.Top = Points(margin.Top)
                PageSetup.Margins.Bottom = Points(margin.Bottom)
                PageSetup.HeaderDistance = Points(margin.Header)
                PageSetup.FooterDistance = Points(margin.Footer)
            End If
            For Each ref As W.HeaderReference In props.Elements(Of W.HeaderReference)()
                ' Only the default header and footer are kept, and first-page and even-page ones
                ' are dropped, whereas Spire.Doc exposes them as separate properties.
                If ref.Type Is Nothing OrElse ref.Type.Value = W.HeaderFooterValues.Default Then
                    HeadersFooters.Header = New HeaderFooter(CType(main.GetPartById(ref.Id.Value), HeaderPart).Header, styles)
                End If
            Next
            For Each ref As W.FooterReference In props.Elements(Of W.FooterReference)()
                If ref.Type Is Nothing OrElse ref.Type.Value = W.HeaderFooterValues.Default Then
                    HeadersFooters.Footer = New HeaderFooter(CType(main.GetPartById(ref.Id.Value), FooterPart).Footer, styles)
                End If
            Next
        End Sub

        ''' <summary>Twentieths of a point, as the file stores them, to points.</summary>
        Friend Shared Function Points(twips As Object) As Single
            If twips Is Nothing Then Return 0
            Return CSng(Val(twips.ToString())) / 20
        End Function
    End Class

    Public Class PageSetup
        Public Property PageSize As SizeF
        Public ReadOnly Property Margins As New Spacings
        Public Property HeaderDistance As Single
        Public Property FooterDistance As Single
    End Class

    Public Class Spacings
        Public Property Left As Single
        Public Property Right As Single
        Public Property Top As Single
        Public Property Bottom As Single
    End Class

    Public Class HeadersFooters
        Public Property Header As HeaderFooter
        Public Property Footer As HeaderFooter
    End Class

    Public Class HeaderFooter
        Public ReadOnly Property Paragraphs As New List(Of Documents.Paragraph)

        Friend Sub New(part As DocumentFormat.OpenXml.OpenXmlElement, styles As Documents.StyleReader)
            For Each p As W.Paragraph In part.Elements(Of W.Paragraph)()
                Paragraphs.Add(New Documents.Paragraph(p, styles))
            Next
        End Sub
    End Class
End Namespace

Namespace Global.Spire.Doc.Documents

    Public Enum HorizontalAlignment
        Left = 0
        Center = 1
        Right = 2
        Justify = 3
        Distribute = 4
    End Enum

    Public Enum OutlineLevel
        Level1 = 0
        Level2
        Level3
        Level4
        Level5
        Level6
        Level7
        Level8
        Level9
        Body
    End Enum

    Public Enum UnderlineStyle
        None = 0
        [Single] = 1
        Words = 2
        [Double] = 3
        Dotted = 4
        Thick = 6
        Dash = 7
        DotDash = 9
        DotDotDash = 10
        Wavy = 11
    End Enum

    Public Class Paragraph
        ''' <summary>
        ''' This holds only one TextRange per run, leaving out pictures, fields and other inline
        ''' objects that Spire.Doc lists among a paragraph's children.
        ''' </summary>
        Public ReadOnly Property ChildObjects As New List(Of Object)
        Public ReadOnly Property Format As New ParagraphFormat
        Public ReadOnly Property Text As String

        Friend Sub New(p As W.Paragraph, styles As StyleReader)
            Text = p.InnerText
            Dim styleId As String = Nothing
            If p.ParagraphProperties IsNot Nothing AndAlso p.ParagraphProperties.ParagraphStyleId IsNot Nothing Then
                styleId = p.ParagraphProperties.ParagraphStyleId.Val.Value
            End If
            Format.Load(styles.ParagraphChain(p.ParagraphProperties, styleId))
            For Each r As W.Run In p.Descendants(Of W.Run)()
                ChildObjects.Add(New Fields.TextRange(r, styles.RunChain(r.RunProperties, styleId)))
            Next
        End Sub
    End Class

    Public Class ParagraphFormat
        Public Property LeftIndent As Single
        Public Property RightIndent As Single
        Public Property FirstLineIndent As Single
        Public Property BeforeSpacing As Single
        Public Property AfterSpacing As Single
        Public Property LineSpacing As Single = 12
        Public Property OutlineLevel As OutlineLevel = OutlineLevel.Body
        Public Property HorizontalAlignment As HorizontalAlignment = HorizontalAlignment.Left

        ''' <summary>The nearest setting wins: the chain runs from the paragraph to its styles' bases.</summary>
        Friend Sub Load(chain As List(Of DocumentFormat.OpenXml.OpenXmlElement))
            chain.Reverse()
            For Each props As DocumentFormat.OpenXml.OpenXmlElement In chain
                Dim ind As W.Indentation = props.GetFirstChild(Of W.Indentation)()
                If ind IsNot Nothing Then
                    If ind.Left IsNot Nothing Then LeftIndent = Section.Points(ind.Left.Value)
                    If ind.Start IsNot Nothing Then LeftIndent = Section.Points(ind.Start.Value)
                    If ind.Right IsNot Nothing Then RightIndent = Section.Points(ind.Right.Value)
                    If ind.End IsNot Nothing Then RightIndent = Section.Points(ind.End.Value)
                    If ind.FirstLine IsNot Nothing Then FirstLineIndent = Section.Points(ind.FirstLine.Value)
                    If ind.Hanging IsNot Nothing Then FirstLineIndent = -Section.Points(ind.Hanging.Value)
                End If
                Dim spacing As W.SpacingBetweenLines = props.GetFirstChild(Of W.SpacingBetweenLines)()
                If spacing IsNot Nothing Then
                    If spacing.Before IsNot Nothing Then BeforeSpacing = Section.Points(spacing.Before.Value)
                    If spacing.After IsNot Nothing Then AfterSpacing = Section.Points(spacing.After.Value)
                    If spacing.Line IsNot Nothing Then
                        If spacing.LineRule Is Nothing OrElse spacing.LineRule.Value = W.LineSpacingRuleValues.Auto Then
                            LineSpacing = CSng(Val(spacing.Line.Value)) / 240 * 12
                        Else
                            LineSpacing = Section.Points(spacing.Line.Value)
                        End If
                    End If
                End If
                Dim level As W.OutlineLevel = props.GetFirstChild(Of W.OutlineLevel)()
                If level IsNot Nothing Then OutlineLevel = CType(level.Val.Value, OutlineLevel)
                Dim jc As W.Justification = props.GetFirstChild(Of W.Justification)()
                If jc IsNot Nothing Then
                    Select Case jc.Val.Value
                        Case W.JustificationValues.Center
                            HorizontalAlignment = HorizontalAlignment.Center
                        Case W.JustificationValues.Right, W.JustificationValues.End
                            HorizontalAlignment = HorizontalAlignment.Right
                        Case W.JustificationValues.Both
                            HorizontalAlignment = HorizontalAlignment.Justify
                        Case W.JustificationValues.Distribute
                            HorizontalAlignment = HorizontalAlignment.Distribute
                        Case Else
                            HorizontalAlignment = HorizontalAlignment.Left
                    End Select
                End If
            Next
        End Sub
    End Class

    Public Class CharacterFormat
        Public Property FontName As String = "Times New Roman"
        Public Property FontSize As Single = 10
        Public Property TextColor As Color = Color.Empty
        Public Property UnderlineStyle As UnderlineStyle = UnderlineStyle.None
        Private m_bold As Boolean
        Private m_italic As Boolean

        Public ReadOnly Property Font As Font
            Get
                Return New Font(FontName, FontSize, If(m_bold, FontStyle.Bold, FontStyle.Regular) Or If(m_italic, FontStyle.Italic, FontStyle.Regular))
            End Get
        End Property

        Friend Sub Load(chain As List(Of DocumentFormat.OpenXml.OpenXmlElement))
            chain.Reverse()
            For Each props As DocumentFormat.OpenXml.OpenXmlElement In chain
                Dim fonts As W.RunFonts = props.GetFirstChild(Of W.RunFonts)()
                If fonts IsNot Nothing Then
                    If fonts.EastAsia IsNot Nothing Then FontName = fonts.EastAsia.Value
                    If fonts.Ascii IsNot Nothing Then FontName = fonts.Ascii.Value
                End If
                Dim size As W.FontSize = props.GetFirstChild(Of W.FontSize)()
                If size IsNot Nothing Then FontSize = CSng(Val(size.Val.Value)) / 2
                Dim c As W.Color = props.GetFirstChild(Of W.Color)()
                If c IsNot Nothing AndAlso c.Val IsNot Nothing AndAlso c.Val.Value <> "auto" Then
                    TextColor = Color.FromArgb(&HFF000000 Or Convert.ToInt32(c.Val.Value, 16))
                End If
                Dim b As W.Bold = props.GetFirstChild(Of W.Bold)()
                If b IsNot Nothing Then m_bold = b.Val Is Nothing OrElse b.Val.Value
                Dim i As W.Italic = props.GetFirstChild(Of W.Italic)()
                If i IsNot Nothing Then m_italic = i.Val Is Nothing OrElse i.Val.Value
                Dim u As W.Underline = props.GetFirstChild(Of W.Underline)()
                If u IsNot Nothing AndAlso u.Val IsNot Nothing Then
                    ' A value named differently from every member here fails TryParse, which
                    ' resets UnderlineStyle to None even if a style further up the chain set one;
                    ' Spire.Doc's own UnderlineStyle names more kinds.
                    [Enum].TryParse(u.Val.Value.ToString(), True, UnderlineStyle)
                End If
            Next
        End Sub
    End Class

    ''' <summary>Collects the property elements that apply to a paragraph or run, nearest first.</summary>
    Friend Class StyleReader
        Private m_styles As W.Styles

        Friend Sub New(main As MainDocumentPart)
            If main.StyleDefinitionsPart IsNot Nothing Then m_styles = main.StyleDefinitionsPart.Styles
        End Sub

        Friend Function ParagraphChain(direct As DocumentFormat.OpenXml.OpenXmlElement, styleId As String) As List(Of DocumentFormat.OpenXml.OpenXmlElement)
            Return Chain(direct, styleId, Function(s) s.StyleParagraphProperties, Function(d) If(d.ParagraphPropertiesDefault Is Nothing, Nothing, d.ParagraphPropertiesDefault.ParagraphPropertiesBaseStyle))
        End Function

        Friend Function RunChain(direct As DocumentFormat.OpenXml.OpenXmlElement, styleId As String) As List(Of DocumentFormat.OpenXml.OpenXmlElement)
            Return Chain(direct, styleId, Function(s) s.StyleRunProperties, Function(d) If(d.RunPropertiesDefault Is Nothing, Nothing, d.RunPropertiesDefault.RunPropertiesBaseStyle))
        End Function

        Private Function Chain(direct As DocumentFormat.OpenXml.OpenXmlElement, styleId As String,
                               ofStyle As Func(Of W.Style, DocumentFormat.OpenXml.OpenXmlElement),
                               ofDefaults As Func(Of W.DocDefaults, DocumentFormat.OpenXml.OpenXmlElement)) As List(Of DocumentFormat.OpenXml.OpenXmlElement)
            Dim result As New List(Of DocumentFormat.OpenXml.OpenXmlElement)
            If direct IsNot Nothing Then result.Add(direct)
            If m_styles Is Nothing Then Return result
            Dim id As String = styleId
            Dim depth As Integer = 0
            Do While id IsNot Nothing AndAlso depth < 20
                Dim style As W.Style = m_styles.Elements(Of W.Style)().FirstOrDefault(Function(s) s.StyleId IsNot Nothing AndAlso s.StyleId.Value = id)
                If style Is Nothing Then Exit Do
                If ofStyle(style) IsNot Nothing Then result.Add(ofStyle(style))
                id = If(style.BasedOn Is Nothing, Nothing, style.BasedOn.Val.Value)
                depth += 1
            Loop
            Dim defaults As W.DocDefaults = m_styles.DocDefaults
            If defaults IsNot Nothing AndAlso ofDefaults(defaults) IsNot Nothing Then result.Add(ofDefaults(defaults))
            Return result
        End Function
    End Class
End Namespace

Namespace Global.Spire.Doc.Fields

    Public Class TextRange
        Public ReadOnly Property Text As String
        Public ReadOnly Property CharacterFormat As New Documents.CharacterFormat

        Friend Sub New(r As W.Run, chain As List(Of DocumentFormat.OpenXml.OpenXmlElement))
            Text = r.InnerText
            CharacterFormat.Load(chain)
        End Sub
    End Class
End Namespace
