''' <summary>
''' A dialog that previews the items in an XML file and then imports them into a collector.
''' myStartDialog asks the user for a file, then builds this form with the collector and file name
''' set before showing it. Setting myCollector fills AppendToColumn with the text of each property
''' in each property group, and setting myFileName shows the path. On Load, the file is read into
''' the dataset tables for display. On OK, after the user confirms, the file is read a second time
''' and each Item element is passed with the collector to myImportItem. Both passes require a
''' VelvatorCollection root element.
''' </summary>
Public Class XMLImport_Items

    ''' <summary>
    ''' Returns True only when a file is chosen and the import dialog then closes with OK.
    ''' Cancelling either dialog gives False, and so does any exception, whose message is shown over
    ''' parent.
    ''' </summary>
    Public Shared Function myStartDialog(ByVal parent As Windows.Forms.Control, _
                                         ByVal col As VelvatorCollectorEngine.Collector) As Boolean

        Try
            Using myOFD As New OpenFileDialog
                myOFD.Filter = My.Resources.XMLImport_doOpen_Filtr
                myOFD.CheckFileExists = True
                myOFD.Title = My.Resources.XMLImport_doOpen_Title
                myOFD.DereferenceLinks = True
                myOFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

                If myOFD.ShowDialog(parent) <> DialogResult.OK Then Return False

                ' Both properties are assigned before ShowDialog raises Load, so the XML read in
                ' Load already sees this file name and collector.
                Using dlg As New XMLImport_Items With {.myCollector = col, _
                                                       .myFileName = myOFD.FileName}
                    Return dlg.ShowDialog(parent) = DialogResult.OK
                End Using
            End Using

        Catch ex As Exception

            MessageBox.Show(parent, ex.Message)
        End Try

    End Function

    Private m_Collector As VelvatorCollectorEngine.Collector
    Property myCollector() As VelvatorCollectorEngine.Collector
        Set(ByVal value As VelvatorCollectorEngine.Collector)
            m_Collector = value
            ' The list is cleared first, so assigning a new collector replaces the entries rather
            ' than appending to them. A Nothing collector leaves the list empty.
            AppendToColumn.Items.Clear()

            If m_Collector Is Nothing Then
                Return
            End If

            For Each Grp As VelvatorCollectorEngine.ItemPropertyGroup In m_Collector.ItemPropertyGroups

                For Each prop As VelvatorCollectorEngine.ItemProperty In Grp.Properties

                    AppendToColumn.Items.Add(prop.ToString())
                Next
            Next
        End Set

        Get
            Return m_Collector
        End Get
    End Property

    Private m_FileName As String
    Property myFileName() As String
        Set(ByVal value As String)
            m_FileName = value
            TextBox_Filename.Text = value
        End Set

        Get
            Return m_FileName
        End Get
    End Property

    Private Sub XMLImport_Items_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me.myXmlImport_DataDS
                ' Clearing both tables keeps rows from an earlier read out of the preview.
                .MyPropertiesFromXML.Clear()
                .myItemsFromXML.Clear()

                Using myReader As Xml.XmlReader = Xml.XmlReader.Create(Me.myFileName)

                    ' If the root element is not VelvatorCollection, this throws, the message is
                    ' shown, and the dialog opens with empty grids.
                    myReader.ReadStartElement("VelvatorCollection")
                    ' Each Skip at the end of this loop moves past the current node and its whole
                    ' subtree. Only direct children of the root are tested, and the loop runs on
                    ' past the root's end tag until EOF.
                    While Not myReader.EOF

                        If myReader.NodeType = Xml.XmlNodeType.Element AndAlso myReader.Name = "Item" Then

                            .myAddItem(myReader)

                            ' A self-closing Item has no Property children to read, so only its
                            ' item row is added.
                            If Not myReader.IsEmptyElement Then

                                myReader.ReadStartElement() 'Read over the Item node

                                ' This walks the Item's children until the Item's end tag, passing
                                ' each Property element to myAddProperty. The outer Skip then
                                ' steps over that end tag.
                                Do While (Not myReader.NodeType = Xml.XmlNodeType.EndElement)

                                    If myReader.NodeType = Xml.XmlNodeType.Element AndAlso myReader.Name = "Property" Then

                                        .myAddProperty(myReader, Me.AppendToColumn)

                                    End If

                                    myReader.Skip()

                                Loop

                            End If

                        End If

                        myReader.Skip()

                    End While

                End Using 'XmlReader
            End With 'myXmlImport_DataDS
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            If MessageBox.Show(Me, My.Resources.XMLImport_Items_OnStart, "", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

            With Me.myXmlImport_DataDS
                Using myReader As Xml.XmlReader = Xml.XmlReader.Create(Me.myFileName)
                    myReader.ReadStartElement("VelvatorCollection")
                    ' An empty root element leaves the reader at the end of the file.
                    Do While Not myReader.EOF AndAlso (Not myReader.NodeType = Xml.XmlNodeType.EndElement)

                        If myReader.NodeType = Xml.XmlNodeType.Element AndAlso myReader.Name = "Item" Then

                            .myImportItem(myReader, Me.myCollector)

                        End If
                        myReader.Skip()
                    Loop

                End Using

            End With

            ' This is reached only when every Item has gone through myImportItem without an
            ' exception.
            MessageBox.Show(Me, _
                String.Format(My.Resources.XMLImport_Items_OnEnd, Me.myFileName))

            DialogResult = Windows.Forms.DialogResult.OK
            Close()

        Catch ex As Exception

            ' After an error the dialog stays open, and DialogResult is left unset.
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

End Class
