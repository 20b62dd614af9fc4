' Stand-in for the Office Excel interop (Excel is a host program and cannot be had here).
' Application, Workbook, Worksheet and PivotTable are dispatch interfaces, so members they lack
' (charts, pivot tables, page setup, shapes, controls) are late-bound by the caller and raise
' MissingMemberException at run time, which the callers' own error paths take.
' Workbooks.Open reads the cells of a .xlsx or .xlsm through DocumentFormat.OpenXml; there is no
' macro engine, so Run raises an error.
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace Global.Microsoft.Office.Interop.Excel

    <ComImport(), Guid("000208D5-0000-0000-C000-000000000046"), TypeLibType(TypeLibTypeFlags.FDispatchable), CoClass(GetType(ApplicationClass))>
    Public Interface Application
        ReadOnly Property Workbooks As Workbooks
        Property DisplayAlerts As Boolean
        Property CalculateBeforeSave As Boolean
        Sub Quit()
        Function Run(Macro As Object) As Object
    End Interface

    <ComImport(), Guid("000208DA-0000-0000-C000-000000000046"), TypeLibType(TypeLibTypeFlags.FDispatchable)>
    Public Interface Workbook
        ReadOnly Property Worksheets(Index As Object) As Worksheet
        Sub Close(Optional SaveChanges As Object = Nothing)
    End Interface

    <ComImport(), Guid("000208D8-0000-0000-C000-000000000046"), TypeLibType(TypeLibTypeFlags.FDispatchable), CoClass(GetType(WorksheetClass))>
    Public Interface Worksheet
        ReadOnly Property Name As String
        ReadOnly Property Range(Cell1 As Object) As Object
    End Interface

    <ComImport(), Guid("00020872-0000-0000-C000-000000000046"), TypeLibType(TypeLibTypeFlags.FDispatchable)>
    Public Interface PivotTable
    End Interface

    Public Class ApplicationClass
        Implements Application
        Private m_workbooks As New Workbooks

        Public ReadOnly Property Workbooks As Workbooks Implements Application.Workbooks
            Get
                Return m_workbooks
            End Get
        End Property

        Public Property DisplayAlerts As Boolean = True Implements Application.DisplayAlerts
        Public Property CalculateBeforeSave As Boolean = True Implements Application.CalculateBeforeSave

        Public Sub Quit() Implements Application.Quit
            m_workbooks.Clear()
        End Sub

        Public Function Run(Macro As Object) As Object Implements Application.Run
            Throw New COMException("无法运行宏 " & Convert.ToString(Macro) & "：此环境没有宏引擎。")
        End Function
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)

        ''' <summary>Reads every worksheet's cells; the file itself is never written.</summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Format As Object = Nothing, Optional Password As Object = Nothing) As Workbook
            Dim book As New WorkbookClass
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(Filename, False)
                Dim part As WorkbookPart = doc.WorkbookPart
                Dim strings As SharedStringTablePart = part.SharedStringTablePart
                For Each item As Sheet In part.Workbook.Sheets.Elements(Of Sheet)()
                    Dim sheet As New WorksheetClass(item.Name.Value)
                    Dim wsPart As WorksheetPart = CType(part.GetPartById(item.Id.Value), WorksheetPart)
                    For Each c As Cell In wsPart.Worksheet.Descendants(Of Cell)()
                        sheet.Cells(c.CellReference.Value.ToUpperInvariant()) = CellValue(c, strings)
                    Next
                    book.Sheets.Add(sheet)
                Next
            End Using
            Add(book)
            Return book
        End Function

        Private Shared Function CellValue(c As Cell, strings As SharedStringTablePart) As Object
            If c.DataType IsNot Nothing AndAlso c.DataType.Value = CellValues.InlineString Then Return c.InnerText
            If c.CellValue Is Nothing Then Return Nothing
            Dim text As String = c.CellValue.Text
            If c.DataType Is Nothing OrElse c.DataType.Value = CellValues.Number Then
                Return Double.Parse(text, Globalization.CultureInfo.InvariantCulture)
            End If
            Select Case c.DataType.Value
                Case CellValues.SharedString
                    Return strings.SharedStringTable.Elements(Of SharedStringItem)().ElementAt(Integer.Parse(text)).InnerText
                Case CellValues.Boolean
                    Return text = "1"
            End Select
            Return text
        End Function
    End Class

    Public Class WorkbookClass
        Implements Workbook
        Friend Sheets As New List(Of WorksheetClass)

        Public ReadOnly Property Worksheets(Index As Object) As Worksheet Implements Workbook.Worksheets
            Get
                ' Index must be a 1-based number, and a sheet name makes CInt throw, whereas Excel
                ' also accepts names.
                Return Sheets(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>
        ''' SaveChanges is ignored and nothing is written, whereas Excel saves the workbook when
        ''' SaveChanges is True.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing) Implements Workbook.Close
            Sheets.Clear()
        End Sub
    End Class

    Public Class WorksheetClass
        Implements Worksheet
        Friend Cells As New Dictionary(Of String, Object)
        Private m_name As String

        Public Sub New()
            Me.New("Sheet1")
        End Sub

        Friend Sub New(name As String)
            m_name = name
        End Sub

        Public ReadOnly Property Name As String Implements Worksheet.Name
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object) As Object Implements Worksheet.Range
            Get
                ' A multi-cell address such as A1:B2 finds no key, so Value gives Nothing, whereas
                ' Excel returns an array.
                Return New Range(Me, CStr(Cell1).ToUpperInvariant())
            End Get
        End Property
    End Class

    Public Class Range
        Private m_sheet As WorksheetClass
        Private m_address As String

        Friend Sub New(sheet As WorksheetClass, address As String)
            m_sheet = sheet
            m_address = address
        End Sub

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                m_sheet.Cells.TryGetValue(m_address, v)
                Return v
            End Get
            Set(v As Object)
                m_sheet.Cells(m_address) = v
            End Set
        End Property
    End Class
End Namespace
