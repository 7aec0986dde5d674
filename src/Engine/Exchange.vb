Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq

Namespace Global.VelvatorCollectorEngine

    ' Export of items (XML, Excel, CSV) and properties (XML), and the XML import of both. Each
    ' value is written as a Value element, a sub-value inside its parent.

    Partial Public Class Collector

        Private Const ImportGroupName As String = "Import"

        Private Shared Function NewXmlWriter(ByVal fileName As String) As XmlWriter
            Dim w As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True})
            w.WriteStartElement("VelvatorCollection")
            Return w
        End Function

        Private Function ItemExportProperties() As List(Of ItemProperty)
            Return m_ItemPropertyGroups.SelectMany(Function(g) g.Properties).Where(Function(p) p.XMLItemExport_Exported).ToList
        End Function

        ''' <summary>
        ''' Writes each item with its values of the exported properties and, when asked, its pictures.
        ''' </summary>
        Public Sub SaveXML_Items(ByVal fileName As String, ByVal items As Item(), ByVal withPictures As Boolean)
            Dim props As List(Of ItemProperty) = ItemExportProperties()
            Using w As XmlWriter = NewXmlWriter(fileName)
                For Each i As Item In items
                    w.WriteStartElement("Item")
                    w.WriteAttributeString("Name", i.Name)
                    w.WriteAttributeString("Description", i.Description)
                    For Each a As ItemAssociation In i.Assocations.Where(Function(x) props.Contains(x.ItemValue.ItemProperty))
                        w.WriteStartElement("Property")
                        w.WriteAttributeString("Name", a.ItemValue.ItemProperty.Name)
                        a.ItemValue.XMLWritePath(w)
                        w.WriteEndElement()
                    Next
                    If withPictures Then
                        For Each f As String In i.PictureFiles
                            w.WriteStartElement("Picture")
                            w.WriteAttributeString("Type", "file")
                            w.WriteAttributeString("Url", f)
                            w.WriteEndElement()
                        Next
                        For Each p As ItemPicture In i.AdditionalPictures
                            w.WriteStartElement("Picture")
                            w.WriteAttributeString("Type", "url")
                            w.WriteAttributeString("Url", p.Url)
                            w.WriteEndElement()
                        Next
                    End If
                    w.WriteEndElement()
                Next
            End Using
        End Sub

        ''' <summary>
        ''' The items as a table: name, description, one column per exported property, and the
        ''' pictures when asked.
        ''' </summary>
        Private Function ItemsTable(ByVal items As Item(), ByVal withPictures As Boolean) As List(Of List(Of String))
            Dim props As List(Of ItemProperty) = ItemExportProperties()
            Dim header As New List(Of String) From {"Name", "Description"}
            header.AddRange(props.Select(Function(p) p.Name))
            If withPictures Then header.Add("Pictures")
            Dim table As New List(Of List(Of String)) From {header}
            For Each i As Item In items
                Dim row As New List(Of String) From {i.Name, i.Description}
                For Each p As ItemProperty In props
                    row.Add(String.Join("; ", i.Assocations.Where(Function(a) a.ItemValue.ItemProperty Is p).Select(Function(a) a.ItemValue.ToString)))
                Next
                If withPictures Then row.Add(String.Join("; ", i.PictureFiles.Concat(i.AdditionalPictures.Select(Function(p) p.Url))))
                table.Add(row)
            Next
            Return table
        End Function

        ''' <summary>
        ''' Writes the table as an Excel XML spreadsheet.
        ''' </summary>
        Public Sub SaveExcel_Items(ByVal fileName As String, ByVal items As Item(), ByVal withPictures As Boolean)
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Using w As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True})
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteStartElement("Worksheet", ss)
                w.WriteAttributeString("Name", ss, "Items")
                w.WriteStartElement("Table", ss)
                For Each row As List(Of String) In ItemsTable(items, withPictures)
                    w.WriteStartElement("Row", ss)
                    For Each cell As String In row
                        w.WriteStartElement("Cell", ss)
                        w.WriteStartElement("Data", ss)
                        w.WriteAttributeString("Type", ss, "String")
                        w.WriteString(cell)
                        w.WriteEndElement()
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Writes the table as comma-separated text, quoting the fields that need it.
        ''' </summary>
        Public Sub SaveCSV_Items(ByVal fileName As String, ByVal items As Item())
            Dim lines As IEnumerable(Of String) = ItemsTable(items, False).Select(Function(row) String.Join(",", row.Select(Function(f) If(f.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0, f, """" & f.Replace("""", """""") & """"))))
            File.WriteAllLines(fileName, lines, Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Writes the exported properties in their groups, with their settings and values.
        ''' </summary>
        Public Sub SaveXML_Properties(ByVal fileName As String)
            Using w As XmlWriter = NewXmlWriter(fileName)
                For Each g As ItemPropertyGroup In m_ItemPropertyGroups
                    Dim props As List(Of ItemProperty) = g.Properties.Where(Function(p) p.XMLPropExport_Exported).ToList
                    If props.Count = 0 Then Continue For
                    w.WriteStartElement("PropertyGroup")
                    w.WriteAttributeString("Name", g.Name)
                    For Each p As ItemProperty In props
                        w.WriteStartElement("Property")
                        w.WriteAttributeString("Name", p.Name)
                        w.WriteAttributeString("Type", p.Type.ToString)
                        w.WriteAttributeString("AutoAddNewValues", XmlConvert.ToString(p.AutoAddNewValues))
                        w.WriteAttributeString("IsForFilter", XmlConvert.ToString(p.IsForFilter))
                        w.WriteAttributeString("ShowFilterOnStart", XmlConvert.ToString(p.ShowFilterOnStart))
                        w.WriteAttributeString("GroupEveryN", XmlConvert.ToString(p.GroupEveryN))
                        ItemValue.XMLWriteValues(w, p.ValuesMain)
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
            End Using
        End Sub

        Friend Function FindProperty(ByVal name As String) As ItemProperty
            Return m_ItemPropertyGroups.SelectMany(Function(g) g.Properties).FirstOrDefault(Function(p) p.Name = name)
        End Function

        ''' <summary>
        ''' The property of that name, or a new one in the import group.
        ''' </summary>
        Friend Function FindOrAddProperty(ByVal name As String, ByVal groupName As String) As ItemProperty
            Dim p As ItemProperty = FindProperty(name)
            If p IsNot Nothing Then Return p
            If groupName Is Nothing Then groupName = ImportGroupName
            Dim g As ItemPropertyGroup = m_ItemPropertyGroups.FirstOrDefault(Function(x) x.Name = groupName)
            If g Is Nothing Then
                g = New ItemPropertyGroup With {.Name = groupName}
                m_ItemPropertyGroups.Add(g)
            End If
            p = New ItemProperty With {.Name = name}
            g.Properties.Add(p)
            Return p
        End Function
    End Class

    Partial Public Class ItemProperty

        ''' <summary>
        ''' Imports the Property element the reader is on, into the property of that name or a new
        ''' one in the group (Nothing for the import group), adding the values it lacks.
        ''' </summary>
        Public Shared Sub XMLLoad(ByVal x As XmlReader, ByVal name As String, ByVal groupName As String, ByVal coll As Collector)
            Dim e As XElement = XElement.Load(x.ReadSubtree())
            Dim p As ItemProperty = coll.FindProperty(name)
            If p Is Nothing Then
                p = coll.FindOrAddProperty(name, groupName)
                p.Type = DirectCast([Enum].Parse(GetType(ItemPropertyTypes), CStr(e.Attribute("Type"))), ItemPropertyTypes)
                p.AutoAddNewValues = CBool(e.Attribute("AutoAddNewValues"))
                p.IsForFilter = CBool(e.Attribute("IsForFilter"))
                p.ShowFilterOnStart = CBool(e.Attribute("ShowFilterOnStart"))
                p.GroupEveryN = CDbl(e.Attribute("GroupEveryN"))
            End If
            ItemValue.XMLMergeValues(e, p.ValuesMain)
        End Sub
    End Class

    Partial Public Class Item

        ''' <summary>
        ''' A new item of the collector from the attributes of the Item element the reader is on.
        ''' </summary>
        Public Shared Function XMLLoad_Item(ByVal x As XmlReader, ByVal unused As Object, ByVal coll As Collector) As Item
            Dim i As Item = coll.Items.AddNew()
            i.Name = x.GetAttribute("Name")
            i.Description = If(x.GetAttribute("Description"), "")
            Return i
        End Function

        ''' <summary>
        ''' A picture file is copied into the item's folder when the collection has one; other
        ''' pictures are kept as addresses.
        ''' </summary>
        Public Sub XMLLoad_Picture(ByVal x As XmlReader)
            Dim url As String = x.GetAttribute("Url")
            If x.GetAttribute("Type") = "file" AndAlso m_Collector.BasePath IsNot Nothing AndAlso File.Exists(url) Then
                SubDir_AddPicture(url)
            Else
                m_AdditionalPictures.Add(New ItemPicture(Me, ItemPicture.Types.url, url))
            End If
        End Sub

        ''' <summary>
        ''' Gives the item the value of the Property element the reader is on, adding the property
        ''' and the value where the collection lacks them.
        ''' </summary>
        Public Sub XMLLoad_PropertyAndValue(ByVal x As XmlReader, ByVal propName As String)
            Dim p As ItemProperty = m_Collector.FindOrAddProperty(propName, Nothing)
            Dim v As ItemValue = ItemValue.XMLMergeValues(XElement.Load(x.ReadSubtree()), p.ValuesMain)
            If v IsNot Nothing AndAlso Not m_Assocations.Any(Function(a) a.ItemValue Is v) Then m_Assocations.Add(New ItemAssociation(v))
        End Sub
    End Class

    Partial Public Class ItemValue

        ''' <summary>
        ''' The value as text that reads back the same in any culture.
        ''' </summary>
        Friend Function XmlText() As String
            Select Case PropertyType()
                Case ItemPropertyTypes.Integer, ItemPropertyTypes.Decimal, ItemPropertyTypes.Currency
                    Return XmlConvert.ToString(ValueDouble)
                Case ItemPropertyTypes.DateTime
                    Return XmlConvert.ToString(ValueData, XmlDateTimeSerializationMode.RoundtripKind)
                Case ItemPropertyTypes.Color
                    Return ValueInteger.ToString(CultureInfo.InvariantCulture)
            End Select
            Return ValueToString()
        End Function

        Private Sub SetXmlText(ByVal text As String)
            Select Case PropertyType()
                Case ItemPropertyTypes.Integer, ItemPropertyTypes.Decimal, ItemPropertyTypes.Currency
                    m_Value = XmlConvert.ToDouble(text)
                Case ItemPropertyTypes.DateTime
                    m_Value = XmlConvert.ToDateTime(text, XmlDateTimeSerializationMode.RoundtripKind)
                Case ItemPropertyTypes.Color
                    m_Value = Color.FromArgb(Integer.Parse(text, CultureInfo.InvariantCulture))
                Case Else
                    m_Value = text
            End Select
        End Sub

        Friend Shared Sub XMLWriteValues(ByVal w As XmlWriter, ByVal values As ItemValue_List)
            For Each v As ItemValue In values
                w.WriteStartElement("Value")
                w.WriteAttributeString("Text", v.XmlText)
                XMLWriteValues(w, v.Children)
                w.WriteEndElement()
            Next
        End Sub

        ''' <summary>
        ''' Writes the value inside the values above it, from the root value down.
        ''' </summary>
        Friend Sub XMLWritePath(ByVal w As XmlWriter)
            Dim chain As New List(Of ItemValue)
            Dim v As ItemValue = Me
            Do While v IsNot Nothing
                chain.Insert(0, v)
                v = v.m_Parent
            Loop
            For Each c As ItemValue In chain
                w.WriteStartElement("Value")
                w.WriteAttributeString("Text", c.XmlText)
            Next
            For Each c As ItemValue In chain
                w.WriteEndElement()
            Next
        End Sub

        ''' <summary>
        ''' Adds the Value elements under the element to the list where it lacks them, sub-values
        ''' included, and returns the deepest value of the last one.
        ''' </summary>
        Friend Shared Function XMLMergeValues(ByVal e As XElement, ByVal values As ItemValue_List) As ItemValue
            Dim last As ItemValue = Nothing
            For Each ve As XElement In e.Elements("Value")
                Dim text As String = CStr(ve.Attribute("Text"))
                Dim v As ItemValue = values.FirstOrDefault(Function(x) x.XmlText = text)
                If v Is Nothing Then
                    v = New ItemValue
                    values.Add(v)
                    v.SetXmlText(text)
                End If
                last = If(XMLMergeValues(ve, v.Children), v)
            Next
            Return last
        End Function
    End Class
End Namespace
