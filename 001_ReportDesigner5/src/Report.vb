Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Partial Public Class Report
    Inherits GlobalizedObject

#Region ":: Declarations"

    Public Nm As String

    '-- These are read directly in module1
    Public w, h As Integer
    Public Orn As Boolean
    Public Margin As Printing.Margins

    '-- Property Variables
    Public sections As List(Of Section)
    Public Provider As DataProvider
    Public ConnectionStr As String
    Public ReportSQL As String
    Public DataSource As Object 'this variable will contain a reference to a datatable
    Public HeaderSecn As Integer
    Private _unitofMeasure As UoM
    Private _CopyStyle As CopyMode
    Private _Copies As Integer
    Public Sep As Integer
    Public Cols As Integer

    '-- These variables carry the paper size
    Public _PaperSize As Size
    Public _PaperName As String


#End Region

#Region ":: Special Events"

    '---------------------------------------------
    '-- Event Definition so that the designform can
    '-- detect when the print process is finished
    '---------------------------------------------
    Public Event EndPrint(ByRef g As Graphics)

    Public Event SectionPrint(ByRef g As Graphics, ByVal secnID As Integer, ByVal R As Rectangle)
    ''' <summary>
    ''' VB lets only the declaring class raise its events, so other code raises SectionPrint through
    ''' this method.
    ''' </summary>
    Public Sub raiseSectionPrintEvent(ByRef g As Graphics, ByVal sid As Integer, ByVal r As Rectangle)
        RaiseEvent SectionPrint(g, sid, r)
    End Sub

#End Region

#Region "::Procedures"
    '-----------------------------------------
    '-- This function created templates for 
    '-- new shape names to be incremented from
    '-----------------------------------------------------------------------
    Public Function NewShapeName(ByVal prefix As String) As String
        ' Numbering starts at 1 and the first unused suffix wins. With prefix = "Box" and codes Box1
        ' and Box2 in use, the result is Box3. With no drawings at all it is Box1.
        Dim number As Integer = 1
        Dim template As String = prefix & number.ToString
        Dim found As Boolean = True
        While (found = True)
            found = False
            For sc As Integer = 0 To sections.Count - 1
                For drw As Integer = 0 To Me.sections(sc).Drawings.Count - 1
                    ' Codes compare case-insensitively, so Text1 and TEXT1 count as the same. Exit
                    ' For leaves only the drawing loop. The section loop keeps going, but found
                    ' stays True, so the counter still advances.
                    If (Me.sections(sc).Drawings(drw).ShapeCode.ToLower = template.ToLower) Then
                        found = True
                        Exit For
                    End If
                Next
            Next
            If (found = False) Then Exit While
            number += 1
            template = prefix & number.ToString
        End While
        Return template
    End Function

    '-------------------------------------------------------------------
    '-- This procedure calls the design form to make sure it is storing
    '-- any text box if it is in edit mode
    '-------------------------------------------------------------------
    Public Sub Store()
        _DF.Store()
    End Sub

    '-----------------------------------------------
    '-- This will store or return the connection string
    '-- when keying in a new connection string we
    '-- want to call the get database structure
    '-- procedure on the design form
    '------------------------------------------------------------------
    <Category("Datasource"), Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ConnectionString() As String
        Get
            Return ConnectionStr
        End Get
        Set(ByVal value As String)
            ' Store commits any open text box edit and writes the undo stack before the new value
            ' is assigned, so undo returns the old connection string.
            Store()
            ConnectionStr = value
            ' Every change to connection string, provider or SQL reloads the database structure,
            ' so _DF must be set for these setters.
            _DF.GetDatabaseStructure()
        End Set
    End Property

    '--------------------------------------------------------------------------------------------------
    '-- This property will carry the current section number of the header section when getting it
    '-- when setting it, we will reposition all sections
    '   above this to be printed on the first page only
    '   therefore we call the MoveHeaders procedure and set show first value for each section
    '   the show first value will determine if the section prints on the first page only
    '-------------------------------------------------------------------------------------------------
    <Category("Table"), TypeConverter(GetType(SectionList))> _
    Public Property HeaderSection() As String
        Get
            ' HeaderSecn must index an existing section; an out-of-range value makes this getter
            ' throw.
            Return sections.Item(HeaderSecn).Describe
        End Get
        Set(ByVal value As String)
            '-- When the header section is changed
            'then we need to reposition all the
            'sections above that section to stay
            'on the frst page.
            Store()

            ' Sections are matched by Describe and the first match wins. Of two sections with the
            ' same description, only the earlier one can be chosen as header.
            For i As Integer = 0 To sections.Count - 1
                If sections(i).Describe = value Then
                    ' MoveHeaders runs before HeaderSecn is updated, so during that call
                    ' HeaderSecn still holds the old header index. Choosing the current header
                    ' again skips the move. When no description matches, nothing changes.
                    If (HeaderSecn <> i) Then
                        MoveHeaders(i)
                        _DF.RePositionRulers()
                    End If
                    HeaderSecn = i
                    Exit For
                End If
            Next
        End Set
    End Property

    '---------------------------------------------------------------------------
    '- Multicolumn support, cols = the number of columns
    '---------------------------------------------------------------------------
    <Category("Columns")> _
    Public Property Columns() As Integer
        Get
            Return Cols
        End Get
        Set(ByVal value As Integer)
            ' Zero and negative values become 1, so there is always at least one column.
            If value < 1 Then value = 1
            Cols = value
        End Set
    End Property


    '-------------------------------------------------------------------------------------
    '-- Defines the copy mode for when printing more than one copy of the same report
    '- we need to decide if the new copy starts a new page or be printed on the same page
    '-------------------------------------------------------------------------------------
    <Category("Copy")> _
    Public Property CopyStyle() As CopyMode
        Get
            Return _CopyStyle
        End Get
        Set(ByVal value As CopyMode)
            _CopyStyle = value
        End Set
    End Property

    '-----------------------------------------------------------
    '-- Defines the number of times to print the same report
    '-----------------------------------------------------------
    <Category("Copy")> _
    Public Property Copies() As Integer
        Get
            Return _Copies
        End Get
        Set(ByVal value As Integer)
            ' Zero and negative values become 1, so at least one copy prints.
            If value < 1 Then value = 1
            _Copies = value
        End Set
    End Property

    '------------------------------------------
    '-- Defituon of the seperation aspect
    '------------------------------------------
    <Category("Copy")> _
    Public Property Seperation() As Single
        Get
            ' Sep is held in pixels and shown in the current units, rounded to four decimals.
            Return Math.Round(Sep / m_unit, 4)
        End Get
        Set(ByVal value As Single)
            ' Assigning to the Integer Sep rounds the scaled value to a whole pixel.
            Sep = value * m_unit
        End Set
    End Property

    '-------------------------------------------------------
    '-- The Database provider to use
    '-- Changes the protected variables for
    '-- Database operation routines
    '--------------------------------------------------------------------------------
    <Category("Datasource")> _
    Public Property DatabaseProvider() As DataProvider
        Get
            Return Provider
        End Get
        Set(ByVal value As DataProvider)
            ' Same order as ConnectionString: commit and record undo, assign, then reload the
            ' database structure for the new provider.
            Store()
            Provider = value
            _DF.GetDatabaseStructure()
        End Set
    End Property

    '-----------------------------------------------
    '-- Inline SQL Statement to get the query result
    '-----------------------------------------------
    <Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor))> _
    <Category("Datasource")> _
    Public Property SQL() As String
        Get
            Return ReportSQL
        End Get
        Set(ByVal value As String)
            Store()
            ReportSQL = value
            _DF.GetDatabaseStructure()
        End Set
    End Property

    '-------------------------------------------------------
    '-- This defines the umits in which to display the
    '-- ruler and the values in the properties grid
    '-- the absolute measurement is pixels
    '-------------------------------------------------------
    <Category("Measuring Units")> _
    Public Property Units() As UoM
        Get
            Return _unitofMeasure
        End Get
        Set(ByVal value As UoM)
            '----------------------------------------------------
            '-- Setting up a change in Units from Pixels to Inches
            '-- or vice-versa
            '----------------------------------------------------
            _unitofMeasure = value

            '------------------------------------------------------
            '-- Update the values displayed on properties 
            '-- in sync with numbers shown on the rulers
            '------------------------------------------------------
            SetUnits(_unitofMeasure)
            ' The rulers are repositioned after SetUnits so they show the new unit. Unlike the
            ' size setters, this setter does not call Store.
            _DF.RePositionRulers()

        End Set
    End Property

    '-----------------------------------------------------------------
    '-- Define the report width
    '-- This is calculated from the right most points of all shapes
    '-- to be certain that we do not set a width that cuts part of 
    '-- any shape.
    '-----------------------------------------------------------------
    <Category("Report Size")> _
    Public Property Width() As Decimal
        Get
            Return Math.Round(w / m_unit, 4)
        End Get
        Set(ByVal value As Decimal)
            ' The width is never set below the right edge of the right-most shape. If that edge is
            ' at 520 pixels and the entered value converts to 480, w becomes 520.
            Dim valueInPixels As Single = value * m_unit
            Dim max As Single = 0
            ' Every drawing in every section is scanned. With no drawings the limit is 0, and any
            ' non-negative value is taken.
            For i As Integer = 0 To sections.Count - 1
                'Indexer for each section
                For ind As Integer = 0 To sections(i).Drawings.Count - 1
                    If sections(i).Drawings(ind).Rec.Right > max Then
                        max = sections(i).Drawings(ind).Rec.Right
                    End If
                Next
            Next
            'Back it up on the undostack
            Store()

            ' w changes only after Store has recorded the old width for undo.
            If (valueInPixels < max) Then 'The user wants to set a number that will cut a part of a shape:
                w = max 'set it to the right most point
            Else
                w = valueInPixels
            End If
            '----------------------------------------
            '-- Reposition all rulers
            '----------------------------------------
            _DF.RePositionRulers()
        End Set
    End Property

    '-----------------------------------
    '-- Define the report height
    '-- This is the fixed Px Value
    '-----------------------------------
    <Category("Report Size")> _
    Public Property Height() As Decimal
        Get
            Return Math.Round(h / m_unit, 4)
        End Get
        Set(ByVal value As Decimal)
            '-- Store any changes in textboxes and writes
            'to the undo stack. We need to make sure
            'the undo stack is writen to before changing
            'the paper size. Otherwise, when Undo is
            'called, this report will reflect the old
            'paper size while the actual paper size
            'will not have returned to its original
            'dimensions
            Store()

            ' h holds whole pixels, so the scaled value is rounded on assignment.
            h = value * m_unit

        End Set
    End Property
    <Category("Paper Size")> _
    Public ReadOnly Property PaperSize() As SizeF
        Get
            ' _PaperSize is in pixels and shown here in current units, rounded to three decimals.
            ' This property has no setter.
            Return New SizeF(Convert.ToSingle(Math.Round(_PaperSize.Width / m_unit, 3)), Convert.ToSingle(Math.Round(_PaperSize.Height / m_unit, 3)))
        End Get
    End Property
    <Category("Paper Size")> _
    Public ReadOnly Property PaperName() As String
        Get
            Return _PaperName
        End Get
    End Property

#Region "Xml To/From report"

    '*********************************************************************
    '-- This function will save the report as an xml string 
    '*********************************************************************

    Public Function Save() As String
        Dim rectConv As RectangleConverter = New RectangleConverter()
        Dim stream As MemoryStream = New MemoryStream()
        Dim xml As XmlTextWriter = New XmlTextWriter(stream, System.Text.Encoding.UTF8)
        xml.Formatting = Formatting.Indented
        xml.Indentation = 4
        ' True adds standalone="yes" to the XML declaration.
        xml.WriteStartDocument(True)
        xml.WriteStartElement("Report")

        '-- Store the Report Attributes
        xml.WriteAttributeString("Name", Nm)
        ' Width, height, Seperation and section heights are stored in raw pixels, not in the
        ' current Units. A file therefore loads the same whatever unit was active when it was
        ' saved.
        xml.WriteAttributeString("Width", w)
        xml.WriteAttributeString("Height", h)

        '-- We will save margins as a comma delimited value format
        Dim marginsConv As Printing.MarginsConverter
        marginsConv = New Printing.MarginsConverter
        xml.WriteAttributeString("Margins", marginsConv.ConvertToString(Margin))

        ' Enums are stored by integer value. On load only the integer Provider is read;
        ' ProviderName is ignored.
        xml.WriteAttributeString("Units", CInt(_unitofMeasure))
        xml.WriteAttributeString("HeaderSection", HeaderSecn.ToString)
        xml.WriteAttributeString("Landscape", CInt(Orn))
        xml.WriteAttributeString("Provider", CInt(Provider))
        xml.WriteAttributeString("ProviderName", Provider.ToString)
        xml.WriteAttributeString("ConnectionString", ConnectionStr)
        xml.WriteAttributeString("SQL", ReportSQL)
        xml.WriteAttributeString("Copies", _Copies)
        xml.WriteAttributeString("CopyMode", CInt(_CopyStyle))
        xml.WriteAttributeString("Seperation", Sep)
        xml.WriteAttributeString("Columns", Cols)

        '-- Store the Paper Dimensions
        Dim sizeConv As SizeConverter
        sizeConv = New SizeConverter
        xml.WriteAttributeString("PaperSize", sizeConv.ConvertToString(_PaperSize))
        xml.WriteAttributeString("PaperName", PaperName)

        '-- Now for the Sections and Drawing Objects
        For i As Integer = 0 To Me.sections.Count - 1
            xml.WriteStartElement("Section")
            xml.WriteAttributeString("Name", Me.sections(i).Describe)
            xml.WriteAttributeString("Id", Me.sections(i).SectionType)
            xml.WriteAttributeString("Height", Me.sections(i).h)
            xml.WriteAttributeString("BackColor", BackColor2String(Me.sections(i).BC_color))
            ' Border colors are saved as ARGB integers and read back with Color.FromArgb.
            xml.WriteAttributeString("BorderColor", Me.sections(i).Border_color.ToArgb)
            xml.WriteAttributeString("BorderWidth", Me.sections(i).Border_Width)
            xml.WriteAttributeString("BorderRadius", Me.sections(i).Border_radius)
            xml.WriteAttributeString("Borders", Borders2String(Me.sections(i).Borders))
            ' Images are stored inline as Base64 PNG text, so the saved string grows with the
            ' image size.
            xml.WriteAttributeString("BackgroundImage", ImageToBase64(Me.sections(i).img, Drawing.Imaging.ImageFormat.Png))
            If Me.sections(i).SectionType > 2 Then
                If Me.sections(i).SectionType = Section.SectionTypeEnum.detail_Section Then
                    xml.WriteAttributeString("AltBackColor", BackColor2String(Me.sections(i).ABC_color))
                    xml.WriteAttributeString("FillEmptyRows", CInt(Me.sections(i).Fill_detail))
                    xml.WriteAttributeString("VerticalShade", CInt(Me.sections(i).vshade))
                    xml.WriteAttributeString("AutoHeight", CInt(Me.sections(i)._autoheight))
                    xml.WriteAttributeString("Rows", Me.sections(i)._rows)
                End If
                ' Count / 2 is floating-point division, so SortOn and SortOrder are written only
                ' for sections whose index is at most half the count: indices 0 to 2 with 5
                ' sections, 0 to 3 with 6. The loader reads sort settings only up to the first
                ' table section, so both sides decide which sections carry sorting.
                If i <= Me.sections.Count / 2 Then
                    xml.WriteAttributeString("SortOn", Me.sections(i).SortOn)
                    xml.WriteAttributeString("SortOrder", Me.sections(i).SortBy)
                    If Me.sections(i).SectionType > 3 Then
                        xml.WriteAttributeString("GroupOn", Me.sections(i).GrpOn)
                    End If
                End If
            End If
            For j As Integer = 0 To Me.sections(i).Drawings.Count - 1
                xml.WriteStartElement("Item")
                xml.WriteAttributeString("Name", Me.sections(i).Drawings(j).ShapeName)
                xml.WriteAttributeString("Id", Me.sections(i).Drawings(j).ShapeType.ToString)
                xml.WriteAttributeString("Rectangle", rectConv.ConvertToString(Me.sections(i).Drawings(j).Rec))
                xml.WriteAttributeString("BorderWidth", Me.sections(i).Drawings(j).Border_Width)
                xml.WriteAttributeString("BorderColor", Me.sections(i).Drawings(j).Border_color.ToArgb)
                ' The attributes written for each shape type must match the branches in
                ' GetReportFromString. Types 1, 4, 5, 6 and 7 get radius and borders. Those above
                ' 1 also get partner, table flag and codes. Type 7 adds barcode settings.
                Select Case Me.sections(i).Drawings(j).ShapeType
                    Case 1, 4, 5, 6, 7
                        xml.WriteAttributeString("BorderRadius", Me.sections(i).Drawings(j).Border_radius)
                        xml.WriteAttributeString("Borders", Borders2String(Me.sections(i).Drawings(j).ShBorder))
                        If Me.sections(i).Drawings(j).ShapeType > 1 Then
                            Dim ptC As New PointConverter
                            xml.WriteAttributeString("Partner", ptC.ConvertToString(Me.sections(i).Drawings(j).Partner))
                            xml.WriteAttributeString("Intable", CInt(Me.sections(i).Drawings(j).inTable))
                            If Me.sections(i).Drawings(j).ShapeType = 7 Then
                                xml.WriteAttributeString("ImageMode", Me.sections(i).Drawings(j).RenderAs)
                                xml.WriteAttributeString("BarcodeType", Me.sections(i).Drawings(j).BarType)
                            End If
                            xml.WriteAttributeString("ShapeCode", Me.sections(i).Drawings(j).ShapeCode)
                            xml.WriteAttributeString("PartnerCode", Me.sections(i).Drawings(j).PartnerCode)
                        End If
                End Select
                ' Every shape type above 0 writes a BackColor. Type 2 adds ApexPosition, 6 and 7 a
                ' DataField, 4 and 6 font and text settings, and 5 a background image.
                If Me.sections(i).Drawings(j).ShapeType > 0 Then
                    xml.WriteAttributeString("BackColor", BackColor2String(Me.sections(i).Drawings(j).Background_color))
                    If Me.sections(i).Drawings(j).ShapeType = 2 Then
                        xml.WriteAttributeString("ApexPosition", Me.sections(i).Drawings(j).ApexPosition)
                    End If

                    If Me.sections(i).Drawings(j).ShapeType > 5 Then
                        xml.WriteAttributeString("DataField", Me.sections(i).Drawings(j).Dfield)
                    End If
                    If Me.sections(i).Drawings(j).ShapeType = 4 Or Me.sections(i).Drawings(j).ShapeType = 6 Then
                        Dim fontConv As FontConverter
                        fontConv = New FontConverter()
                        xml.WriteAttributeString("Font", fontConv.ConvertToString(Me.sections(i).Drawings(j).TxtFont))
                        xml.WriteAttributeString("FontColor", Me.sections(i).Drawings(j).TxtColor.ToArgb)
                        xml.WriteAttributeString("Align", Me.sections(i).Drawings(j).TxtAlign)
                        xml.WriteAttributeString("Text", Me.sections(i).Drawings(j).Txt)
                        xml.WriteAttributeString("TextDirection", Me.sections(i).Drawings(j).TxtDirection)
                    End If

                    '-- We need also to store images on the background of a drawing if any
                    If Me.sections(i).Drawings(j).ShapeType = 5 Then
                        xml.WriteAttributeString("BackgroundImage", ImageToBase64(Me.sections(i).Drawings(j).img, Drawing.Imaging.ImageFormat.Png))
                    End If
                End If
                xml.WriteEndElement()
            Next j
            xml.WriteEndElement()
        Next i
        xml.WriteEndElement()
        xml.WriteEndDocument()

        '-- We will use this to return the result
        xml.Flush()
        Dim reader As System.IO.StreamReader
        reader = New StreamReader(stream)
        ' Flush above pushed the buffered output into the stream. Without rewinding to 0 the
        ' reader would start at the end and return an empty string. StreamReader detects the UTF-8
        ' byte order mark and leaves it out of the returned text.
        stream.Seek(0, 0) 'Take the pointer back to the beginning

        '--------------------------------------------------
        '-- Return the xml string describing this report
        '--------------------------------------------------
        Dim result As String = reader.ReadToEnd
        ' Closing the writer also closes the MemoryStream under it, so the text must be read out
        ' before this call.
        xml.Close()

        Return result

    End Function

    Sub PrintPreview(Optional ByVal printername As String = "", Optional pSettings As System.Drawing.Printing.PrinterSettings = Nothing)
        Dim pr As New PrintReport(Nothing, Me)
        ' Each call builds a new PrintReport and forwards its EndPrint through ForwardEndPrint to this
        ' report's EndPrint subscribers.
        AddHandler pr.EndPrint, AddressOf Me.ForwardEndPrint
        ' The previews pass Preview True and Print passes False. Only this second overload
        ' passes an owner window on.
        pr.Print(True, printername, pSettings)
    End Sub
    Sub PrintPreview(owner As System.Windows.Forms.IWin32Window, Optional ByVal printername As String = "", Optional pSettings As System.Drawing.Printing.PrinterSettings = Nothing)
        Dim pr As New PrintReport(owner, Me)
        AddHandler pr.EndPrint, AddressOf Me.ForwardEndPrint
        pr.Print(True, printername, pSettings)
    End Sub

    '------------------------------
    '-- This is the class intern to print the report
    '--------------------------------------------------
    Sub Print(Optional ByVal printername As String = "", Optional pSettings As System.Drawing.Printing.PrinterSettings = Nothing)
        Dim pr As New PrintReport(Nothing, Me)
        AddHandler pr.EndPrint, AddressOf Me.ForwardEndPrint
        pr.Print(False, printername, pSettings)
    End Sub
    ''' <summary>
    ''' Only the Graphics reaches EndPrint subscribers; the page event arguments and the page number
    ''' are dropped.
    ''' </summary>
    Private Sub ForwardEndPrint(ByRef g As Graphics, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal page As Integer)
        '-----------------------------------------------------------------------------------------------
        '-- This event is fired when printing is complete 
        '-- and is called as Printing Ends.
        '------------------------------------------------------------------------------------------------
        RaiseEvent EndPrint(g)

    End Sub

    '-- This procedure translates a string to the margins
    Private Function MarginsFromString(ByVal str As String) As Printing.Margins
        ' Starts as the parameterless Margins. That value is returned unchanged for an empty
        ' string, for a list of neither 1 nor 4 values, or when a value fails to convert, because
        ' the conversion error is swallowed.
        Dim newmargins As New Printing.Margins
        Dim marginarray As String()

        If str.Length > 0 Then
            Try
                marginarray = str.Split(New Char() {","c, ";"c})
                ' Four values are taken in the order MarginsConverter writes them in Save: left,
                ' right, top, bottom.
                If marginarray.Length = 4 Then
                    '-- The save file contains margin values for left, right, top and bottom
                    newmargins = New Printing.Margins(marginarray(0), marginarray(1), marginarray(2), marginarray(3))
                ElseIf marginarray.Length = 1 Then
                    '-- This is provision in case we decide to use one margin value in the future
                    newmargins = New Printing.Margins(marginarray(0), marginarray(0), marginarray(0), marginarray(0))
                End If
            Catch ex As Exception

            End Try
        End If
        '-- Return a valid set of margins
        Return newmargins
    End Function

    '------------------------------------------
    '-- This statement makes an exact copy of the reports 
    '-- Instance: It deeply clones the sections collection and its items 
    '------------------------------------------------------------
    Public Function Clone() As Report
        ' MemberwiseClone copies fields by reference, so Margin, DataSource and the EndPrint and
        ' SectionPrint handler lists are shared with the original. Only the section list is
        ' rebuilt below.
        Dim copy As Report = Me.MemberwiseClone
        '-- What is to be Deep cloned? Collections and other Class Objects 
        Dim sectionCopies As New System.Collections.Generic.List(Of Section)
        For i As Integer = 0 To Me.sections.Count - 1
            sectionCopies.Add(Me.sections(i).Clone)
        Next
        ' The clone gets its own list; how deep each section copy goes depends on Section.Clone.
        copy.sections = sectionCopies
        Return copy
    End Function

    '------------------------------------------------------------------------------------------------
    '-- This function does what it says. It loads an xml string into the report.
    '-- It is used in the designform to load a report from an xml output of a saved file
    '------------------------------------------------------------------------------------------------
    Public Sub GetReportFromString(ByVal str As String)
        Try
            Dim doc As Xml.XmlDocument
            Dim root, node As XmlNode
            Dim rectConv As RectangleConverter = New RectangleConverter()
            Dim intValue As Integer

            '----------------------------------------------
            '-- Load the report general properties
            '----------------------------------------------
            doc = New Xml.XmlDocument
            ' Text that is not well-formed XML throws here, before any field is assigned, so the
            ' report keeps its earlier values and sections.
            doc.LoadXml(str)
            ' Report settings come only from the root Report element. Its child nodes are read as
            ' sections, and their children as drawing items.
            root = doc.DocumentElement.SelectSingleNode("/Report")
            Nm = Getdata(root, "Name")
            Integer.TryParse(Getdata(root, "Width"), w)


            '-- This is treatment for older versions where 
            '-- only one property was used for margins
            Try
                Me.Margin = New System.Drawing.Printing.Margins(40, 40, 40, 40)
                Me.Margin = Me.MarginsFromString(Me.Getdata(root, "Margins"))
            Catch ex As Exception

            End Try
            '-- The following if for Backward compatibility also 
            '(Landscape used a Boolean before version 4
            If Integer.TryParse(Getdata(root, "Landscape"), intValue) Then Orn = CBool(intValue)

            '-- We will read the appropriate Header Section at the end of this function 
            '   because the number of sections we are supposed to have is not called yet
            HeaderSecn = 1
            Integer.TryParse(Getdata(root, "HeaderSection"), HeaderSecn)
            ' Provider and CopyMode are assigned only when their text parses as an integer;
            ' otherwise they keep what this instance held before the load.
            If Integer.TryParse(Getdata(root, "Provider"), intValue) Then Provider = intValue
            ConnectionStr = Getdata(root, "ConnectionString")
            ReportSQL = Getdata(root, "SQL")

            '--------------------------------------------------
            '-- The following for Backward compatibility 
            '   because the property used to store units
            '   changed in ver 4.
            '   Also the height field did not exist before then
            '-------------------------------------------------
            _unitofMeasure = UoM.Pixels
            ' Units was set to Pixels just above, so a file without a Units attribute loads in
            ' pixels.
            If Integer.TryParse(Getdata(root, "Units"), intValue) Then _unitofMeasure = intValue
            ' Integer.TryParse sets h to 0 when the attribute is missing or unreadable. The check
            ' below relies on that to supply a height for files saved without one.
            Integer.TryParse(Getdata(root, "Height"), h)

            '-- The following treatment is in case a previous version did not store the height
            If h = 0 Then h = 1089

            ' A missing or invalid value parses to 0 and is raised to 1 below, the same rule the
            ' Copies property applies.
            Integer.TryParse(Getdata(root, "Copies"), _Copies)
            If _Copies < 1 Then _Copies = 1
            If Integer.TryParse(Getdata(root, "CopyMode"), intValue) Then _CopyStyle = intValue
            Integer.TryParse(Getdata(root, "Seperation"), Sep)
            Dim paperText As String = Getdata(root, "PaperSize")
            If paperText.Length > 0 Then
                Dim sizeConv As SizeConverter
                sizeConv = New SizeConverter
                ' The paper size is replaced only when the attribute is present; otherwise the
                ' size from before the load stays.
                _PaperSize = sizeConv.ConvertFromString(paperText)
            End If
            ' Passing the Columns property ByRef makes VB copy the parsed value back through its
            ' setter. That setter raises anything below 1, including the 0 left by a failed parse,
            ' to 1.
            Integer.TryParse(Getdata(root, "Columns"), Columns)
            If Columns < 1 Then Columns = 1
            _PaperName = Getdata(root, "PaperName")

            '-- Start pouring sections from the data that was passed
            sections.Clear()
            ' sections was cleared just above, so the loaded sections replace the existing ones
            ' instead of adding to them.
            Dim sec As Section
            Dim argb, id As Integer
            Dim shp As Shape
            Dim singleValue As Single
            Dim intable As Integer
            Dim beforeTable As Boolean = True

            '-----------------------------------------
            '-- Load the report sections
            '------------------------------------------
            For Each node In root.ChildNodes
                Try
                    '--------------------------------------------------------------
                    '-- Start with the keys that identify a section
                    '--------------------------------------------------------------
                    id = 0
                    ' The section Id is the SectionType written by Save. Types above 2 carry sort
                    ' settings, 3 adds alternate colors and row options, and types above 3 also
                    ' carry a group field.
                    If Integer.TryParse(Getdata(node, "Id"), intValue) Then id = intValue

                    sec = NewSection(id)

                    sec.Describe = Getdata(node, "Name")
                    Single.TryParse(Getdata(node, "Height"), sec.h)
                    ' The section joins the list before its remaining attributes are read. If one
                    ' of them throws, the section stays in the report with the values read so far.
                    sections.Add(sec)
                    sec.BC_color = String2Backcolor(Getdata(node, "BackColor"))
                    If Integer.TryParse(Getdata(node, "BorderColor"), argb) Then
                        sec.Border_color = System.Drawing.Color.FromArgb(argb)
                    End If

                    Single.TryParse(Getdata(node, "BorderWidth"), sec.Border_Width)
                    Integer.TryParse(Getdata(node, "BorderRadius"), sec.Border_radius)
                    sec.Borders = String2Borders(Getdata(node, "Borders"))

                    '-- Start the following node for sections adopted from version 4 or higher on
                    If id > 2 Then  'New sections that do not have alternate backcolours etc
                        ' beforeTable starts True and is cleared by the first table section (Id 3).
                        ' Sort and group settings are therefore read for every sorted section up
                        ' to and including that table section, and ignored for every section after
                        ' it.
                        If beforeTable Then
                            '-- For Backward Compatibility:
                            sec.SortOn = Me.Getdata(node, "SortOn")
                            If Integer.TryParse(Getdata(node, "SortOrder"), intValue) Then sec.SortBy = intValue
                            If id > 3 Then
                                sec.GrpOn = Me.Getdata(node, "GroupOn")
                            End If
                        End If

                        If id = Section.SectionTypeEnum.detail_Section Then 'Table Section
                            '-- For backward Compatibility: turn off 
                            '   the procedure to store column by 
                            '   column as we will already have a formatted table
                            beforeTable = False
                            sec.ABC_color = String2Backcolor(Getdata(node, "AltBackColor"))
                            If Integer.TryParse(Getdata(node, "FillEmptyRows"), intValue) Then sec.Fill_detail = intValue
                            If Integer.TryParse(Getdata(node, "VerticalShade"), intValue) Then sec.vshade = intValue
                            If Integer.TryParse(Getdata(node, "AutoHeight"), intValue) Then sec._autoheight = intValue
                            If Integer.TryParse(Getdata(node, "Rows"), intValue) Then sec._rows = intValue
                        Else
                            sec.ABC_color = New OneColorFill(Nothing)
                        End If
                    Else
                        sec.ABC_color = New OneColorFill(Nothing)
                    End If
                    sec.img = Base64ToImage(Getdata(node, "BackgroundImage"))

                    '---------------------------------------------
                    '-- Start adding drawing objects to the sections
                    '--------------------------------------------
                    For Each itemNode As XmlNode In node.ChildNodes
                        Try
                            id = 4
                            Integer.TryParse(Getdata(itemNode, "Id"), id) '-- Id is the info by which a drawing object is identified

                            '-- The following bunch of statements will initialise a drawing object
                            shp = NewShape(id, New Point(0, 0))
                            '-- A Drawing Object has similar parameters
                            shp.Rec = CType(rectConv.ConvertFromString(Getdata(itemNode, "Rectangle")), Rectangle)
                            ' ShapeCode and PartnerCode are read for every type, though Save
                            ' writes them only for types 4 to 7. An empty code is replaced with a
                            ' generated one after all sections load.
                            shp.ShapeCode = Getdata(itemNode, "ShapeCode")
                            shp.PartnerCode = Getdata(itemNode, "PartnerCode")
                            ' The shape is added before its border, color and text settings are
                            ' read. A failure below leaves it in the section with defaults for the
                            ' rest.
                            sec.Drawings.Add(shp)
                            If Single.TryParse(Getdata(itemNode, "BorderWidth"), singleValue) Then shp.Border_Width = singleValue
                            If Integer.TryParse(Getdata(itemNode, "BorderColor"), intValue) Then
                                shp.Border_color = System.Drawing.Color.FromArgb(intValue)
                            End If

                            ' These branches mirror the shape-type blocks in Save. A setting
                            ' written there but not read here, or read here but not written there,
                            ' is lost on a save and reload.
                            Select Case id
                                Case 1, 4, 5, 6, 7
                                    If Single.TryParse(Getdata(itemNode, "BorderRadius"), singleValue) Then
                                        shp.Border_radius = singleValue
                                    Else
                                        shp.Border_radius = 0 'This is similar to a shape of type rectangle
                                    End If
                                    shp.ShBorder = String2Borders(Getdata(itemNode, "Borders"))
                                    If id > 1 Then
                                        Dim pointConv As PointConverter
                                        pointConv = New PointConverter
                                        str = Getdata(itemNode, "Partner")
                                        ' An absent Partner attribute becomes Point.Empty without
                                        ' going through PointConverter.
                                        If str = "" Then
                                            shp.Partner = Point.Empty
                                        Else
                                            shp.Partner = CType(pointConv.ConvertFromString(str), Point)
                                        End If
                                        str = Getdata(itemNode, "Intable")
                                        ' Save writes Intable as 0 or 1. Any nonzero integer loads
                                        ' as True, and a missing or non-numeric value as False.
                                        If Integer.TryParse(str, intable) Then shp.inTable = CBool(intable) Else shp.inTable = False
                                    End If
                            End Select
                            If id > 0 Then
                                '-- All shapes use a background
                                shp.Background_color = String2Backcolor(Getdata(itemNode, "BackColor"))
                                If id = 2 Then
                                    If Single.TryParse(Getdata(itemNode, "ApexPosition"), singleValue) Then shp.ApexPosition = singleValue
                                End If

                                If id > 5 Then
                                    shp.Dfield = Getdata(itemNode, "DataField")
                                    If id = 7 Then
                                        If Integer.TryParse(Getdata(itemNode, "ImageMode"), intValue) Then shp.RenderAs = intValue
                                        If Integer.TryParse(Getdata(itemNode, "BarcodeType"), intValue) Then shp.BarType = intValue
                                    End If
                                End If
                                If id = 5 Then
                                    shp.img = Base64ToImage(Getdata(itemNode, "BackgroundImage"))
                                End If
                                If id = 4 Or id = 6 Then
                                    Dim fontConv As FontConverter
                                    '--------------------------------------------------------
                                    '-- Read in the fonts and aligns for text containing shapes
                                    '---------------------------------------------------------
                                    fontConv = New FontConverter
                                    shp.TxtFont = CType(fontConv.ConvertFromString(Getdata(itemNode, "Font")), System.Drawing.Font)
                                    If (Integer.TryParse(Getdata(itemNode, "FontColor"), intValue)) Then
                                        shp.TxtColor = System.Drawing.Color.FromArgb(intValue)
                                    End If
                                    If Integer.TryParse(Getdata(itemNode, "Align"), intValue) Then shp.TxtAlign = intValue
                                    shp.Txt = Getdata(itemNode, "Text")
                                    If Integer.TryParse(Getdata(itemNode, "TextDirection"), intValue) Then shp.TxtDirection = intValue
                                End If
                            End If

                        Catch exc As Exception
                            ' After an item error, loading moves on to the next item of the same
                            ' section. A section error below likewise skips only that section.
                            ' Only an error outside these loops stops the rest of the load.
                            MessageBox.Show(exc.Message, "Error Loading " & sec.Describe & " Item.")
                        End Try
                    Next
                Catch exc1 As Exception
                    MessageBox.Show(exc1.Message, "Error Loading Report Section.")
                End Try
            Next
            '-- For all items with unnamed shape codes, set them here
            For i As Integer = 0 To sections.Count - 1
                ' Missing shape codes are filled only after every section is loaded. NewShapeName
                ' then sees all codes read from the file, so a generated code never repeats one
                ' stored in a later section. The shape's Name is the prefix.
                For dr As Integer = 0 To sections(i).Drawings.Count - 1
                    If sections(i).Drawings(dr).ShapeCode = "" Then
                        sections(i).Drawings(dr).ShapeCode = NewShapeName(sections(i).Drawings(dr).Name)
                    End If
                Next
            Next
        Catch exc As Exception
            '-- We will use the exception error message to troubleshoot any error.
            MessageBox.Show(exc.Message, "Error Loading Report.")
        End Try
        '-- Get the new ruler ranges to adapt to changes in width as well as height
        If (_DF IsNot Nothing) Then
            ' This runs even when loading failed, so the report tree is refreshed and savePending
            ' is cleared either way. _DF is checked for Nothing here, while the property setters
            ' call it unchecked.
            _DF.ShowReportTree()
            _DF.savePending = False
        End If
    End Sub

    '----------------------------------------------------
    '-- This method gets data from the xml Node
    '-------------------------------------------------------
    Function Getdata(ByVal n As XmlNode, ByVal key As String) As String
        ' A missing attribute yields an empty string, never Nothing, so callers can test Length or
        ' pass the result straight to TryParse.
        If n.Attributes(key) Is Nothing Then Return "" Else Return n.Attributes(key).InnerText
    End Function

    '----------------------------------------------------------------------------------------------
    '-- This procedure opens up a file and pours its xml string into the record
    '----------------------------------------------------------------------------------------------
    Sub Open(ByVal filename As String)
        Try
            Dim str As String
            ' Errors reading the file are shown here, and errors in its XML are shown by
            ' GetReportFromString, so neither reaches the caller.
            str = System.IO.File.ReadAllText(filename)
            GetReportFromString(str)
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error Opening file")
        End Try
    End Sub
#End Region
#End Region

#Region "Enumerations"
    ''' <summary>
    ''' Report files store members by integer value, so existing numbers must not change and new
    ''' members need new numbers.
    ''' </summary>
    Public Enum DataProvider
        None = 0
        Access = 1
        SQL_Express = 2
        SQL_Server = 3
        MySQL = 4
        ODBC = 5
        SQLite = 6
        PostgreSQL = 7
    End Enum

    '-- This defines the measuring units
    Public Enum UoM
        ''' <summary>
        ''' Stored as an integer in the Units attribute; files without it load as Pixels.
        ''' </summary>
        Pixels = 0
        Inches = 1
        Centimeters = 2
    End Enum

    '--------------------------------------------------------------
    '-- NewPage means it begins on a new page
    '-- SamePage means it begins on a new portion of the same page
    '--------------------------------------------------------------
    Public Enum CopyMode
        ''' <summary>
        ''' Stored as an integer in the CopyMode attribute.
        ''' </summary>
        NewPage = 0
        SamePage = 1
    End Enum
#End Region

    '--------------------------------------------------------
    '-- We can set it such that a number of errors
    '-- will stop the movement of cursor
    '-- but the user is informed of the extent of error
    '-- we can either do this automatically or
    '-- we leave it to a property that we can call
    '------------------------------------------------------------------------------------
    Public ShowErrors As Boolean
    Public CurrencyFormat As String

End Class
