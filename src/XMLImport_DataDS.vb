' Fills two name-keyed selection tables from an XML source, then imports the matching XML entries
' into a collector. myAddItem and myAddProperty each add one row per distinct Item or Property
' name, with that row marked for import. myImportItem and myImportProperty look up those rows by
' the element's Name. They must run after the tables are filled: an element with no row, or whose
' row has its import flag cleared, is skipped.
Imports System.Xml

Partial Public Class XMLImport_DataDS

    Public Sub myAddItem(ByVal x As XmlReader)
        Dim sName As String = x.GetAttribute("Name")
        ' A name already in the table leaves it unchanged, so only the first occurrence's
        ' description is kept. Single quotes are doubled so that a name such as O'Neil remains a
        ' valid literal in the Select filter.
        If sName IsNot Nothing AndAlso myItemsFromXML.Select("ItemName='" & sName.Replace("'", "''") & "'").Length = 0 Then
            Dim row As myItemsFromXMLRow = myItemsFromXML.NewmyItemsFromXMLRow()
            sName = x.GetAttribute("Name")
            If sName IsNot Nothing Then
                row.ItemName = sName
            End If
            ' New items start marked for import.
            row.ItemImport = True
            sName = x.GetAttribute("Description")
            If sName IsNot Nothing Then
                row.ItemDesc = sName
            End If
            myItemsFromXML.AddmyItemsFromXMLRow(row)
        End If
    End Sub

    Public Sub myAddProperty(ByVal x As XmlReader, ByVal AppendToColumn As DataGridViewComboBoxColumn)
        Dim sName As String = x.GetAttribute("Name")
        Dim row As MyPropertiesFromXMLRow
        If sName IsNot Nothing AndAlso MyPropertiesFromXML.Select("PropName='" & sName.Replace("'", "''") & "'").Length = 0 Then
            row = MyPropertiesFromXML.NewMyPropertiesFromXMLRow()
            If sName IsNot Nothing Then
                row.PropName = sName
            End If
            row.Import = True
            ' AppendTo is set only when an entry of the combo column equals the property name
            ' exactly. For example, "Year" in the list gives AppendTo "Year"; otherwise AppendTo
            ' stays null and the import uses the XML name.
            For Each entry As Object In AppendToColumn.Items
                If CStr(entry) = row.PropName Then
                    row.AppendTo = row.PropName
                End If
            Next
            MyPropertiesFromXML.AddMyPropertiesFromXMLRow(row)
        End If
    End Sub

    Public Sub myImportItem(ByVal x As XmlReader, ByVal coll As VelvatorCollectorEngine.Collector)
        If x.NodeType <> XmlNodeType.Element OrElse x.Name <> "Item" Then
            Throw New ApplicationException("Wrong XML node. Expected 'Item'")
        End If
        Dim sName As String = x.GetAttribute("Name")
        If sName Is Nothing OrElse sName.Length = 0 Then
            Throw New ApplicationException("Missing Name attribute")
        End If
        ' Only the first row matching the name is consulted.
        Dim itemRows() As myItemsFromXMLRow = CType(myItemsFromXML.Select("ItemName='" & sName.Replace("'", "''") & "'"), myItemsFromXMLRow())
        If itemRows.GetLength(0) <> 0 AndAlso itemRows(0).ItemImport Then
            Dim itm As VelvatorCollectorEngine.Item = VelvatorCollectorEngine.Item.XMLLoad_Item(x, Nothing, coll)
            ' An empty Item element has no children, so only its attributes are loaded.
            If Not x.IsEmptyElement Then
                ' Steps past the start tag so the loop walks the Item's children. The loop stops
                ' at the Item's end tag and leaves the reader on it.
                x.ReadStartElement()
                Do While x.NodeType <> XmlNodeType.EndElement
                    If x.NodeType = XmlNodeType.Element Then
                        If x.Name = "Picture" Then
                            itm.XMLLoad_Picture(x)
                        ElseIf x.Name = "Property" Then
                            sName = x.GetAttribute("Name")
                            If sName Is Nothing OrElse sName.Length = 0 Then
                                Throw New ApplicationException("Missing Name attribute")
                            End If
                            Dim propRows() As MyPropertiesFromXMLRow = CType(MyPropertiesFromXML.Select("PropName='" & sName.Replace("'", "''") & "'"), MyPropertiesFromXMLRow())
                            If propRows.GetLength(0) <> 0 AndAlso propRows(0).Import Then
                                ' A non-null AppendTo sends the value to that property name
                                ' instead of the one in the XML.
                                If Not propRows(0).IsAppendToNull() Then
                                    sName = propRows(0).AppendTo
                                End If
                                itm.XMLLoad_PropertyAndValue(x, sName)
                            End If
                        End If
                    End If
                    ' Every pass ends with Skip, which moves past the current node and its
                    ' subtree, so unknown children and properties not chosen for import are passed
                    ' over.
                    x.Skip()
                Loop
            End If
        End If
    End Sub

    Public Sub myImportProperty(ByVal x As XmlReader, ByVal NazwaGrupy As String, ByVal coll As VelvatorCollectorEngine.Collector)
        If x.NodeType <> XmlNodeType.Element OrElse x.Name <> "Property" Then
            Throw New ApplicationException("Wrong XML node. Expected 'Property'")
        End If
        Dim sName As String = x.GetAttribute("Name")
        If sName Is Nothing OrElse sName.Length = 0 Then
            Throw New ApplicationException("Missing Name attribute")
        End If
        Dim propRows() As MyPropertiesFromXMLRow = CType(MyPropertiesFromXML.Select("PropName='" & sName.Replace("'", "''") & "'"), MyPropertiesFromXMLRow())
        ' Properties that have no row, or are not marked for import, are ignored silently, while a
        ' missing Name throws.
        If propRows.GetLength(0) <> 0 AndAlso propRows(0).Import Then
            If Not propRows(0).IsAppendToNull() Then
                sName = propRows(0).AppendTo
            End If
            VelvatorCollectorEngine.ItemProperty.XMLLoad(x, sName, NazwaGrupy, coll)
        End If
    End Sub

End Class
