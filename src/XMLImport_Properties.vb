' Lets the user choose an XML file and, after confirming, imports the properties it describes into
' a collector. myStartDialog shows a file picker, then opens this form with the collector and file
' name already set. On Load, the file is scanned and each Property element is passed to the
' dataset's myAddProperty together with AppendToColumn. OK scans the same file again and passes
' each Property element to myImportProperty. Both scans accept Property elements placed directly
' under the VelvatorCollection root or nested one level inside a PropertyGroup.
Imports System.Windows.Forms
Imports System.Xml
Imports VelvatorCollectorEngine


Public Class XMLImport_Properties

    Private m_Collector As VelvatorCollectorEngine.Collector
    Private m_FileName As String

    ''' <summary>
    ''' Returns False if the file picker is cancelled and True only if this form closes with OK. Any
    ''' exception is shown in a message box, and the function then falls through to its default
    ''' result of False.
    ''' </summary>
    Public Shared Function myStartDialog(ByVal parent As Control, ByVal col As VelvatorCollectorEngine.Collector) As Boolean
        Try
            Using myOFD As OpenFileDialog = New OpenFileDialog()
                myOFD.Filter = My.Resources.XMLImport_doOpen_Filtr
                myOFD.CheckFileExists = True
                myOFD.Title = My.Resources.XMLImport_doOpen_Title
                myOFD.DereferenceLinks = True
                myOFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

                If (myOFD.ShowDialog(parent) <> Windows.Forms.DialogResult.OK) Then
                    Return False
                End If
                Using dlg As XMLImport_Properties = New XMLImport_Properties()
                    ' Both values are set before ShowDialog because the Load handler reads the
                    ' file name and fills its list from the collector.
                    dlg.myCollector = col
                    dlg.myFileName = myOFD.FileName
                    Return (dlg.ShowDialog(parent) = Windows.Forms.DialogResult.OK)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(parent, ex.Message)
        End Try
    End Function

    Public Property myCollector() As VelvatorCollectorEngine.Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As VelvatorCollectorEngine.Collector)
            m_Collector = value
            ' Rebuilds the list from scratch each time, so a Nothing collector leaves it empty.
            AppendToColumn.Items.Clear()
            If IsNothing(m_Collector) Then
                Exit Property
            End If
            ' Adds one entry per property, group by group, using its ToString text; duplicate
            ' texts are not filtered.
            For Each myGr As ItemPropertyGroup In m_Collector.ItemPropertyGroups
                For Each prop As VelvatorCollectorEngine.ItemProperty In myGr.Properties
                    AppendToColumn.Items.Add(prop.ToString)
                Next
            Next
        End Set
    End Property

    Public Property myFileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
            ' Keeps the displayed path in step with the path that Load and OK read.
            Me.TextBox_Filename.Text = value
        End Set
    End Property

    Private Sub XMLImport_Properties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            With Me.XmlImport_DataDS1
                ' Empties the table so only properties from this file's scan are added.
                .MyPropertiesFromXML.Clear()
                Using myReader As XmlReader = XmlReader.Create(Me.myFileName)
                    ' Throws if the root element is not VelvatorCollection; the catch below only
                    ' shows the message and leaves the list empty.
                    myReader.ReadStartElement("VelvatorCollection")

                    ' Each pass handles the current node and then calls Skip, which passes over an
                    ' element's whole subtree. Nested elements are therefore reached only through
                    ' the PropertyGroup branch, and text, whitespace and end tags are simply
                    ' stepped over.
                    While Not myReader.EOF
                        Select Case myReader.NodeType
                            Case XmlNodeType.Element
                                Select Case myReader.Name
                                    Case "PropertyGroup"
                                        ' An empty group has no children to enter and is passed
                                        ' over by the outer Skip.
                                        If Not myReader.IsEmptyElement Then
                                            myReader.ReadStartElement()
                                            ' ReadStartElement moves onto the group's first child.
                                            ' This loop then walks the group's children until the
                                            ' group's end tag, and the outer Skip moves past that
                                            ' tag.
                                            While myReader.NodeType <> XmlNodeType.EndElement
                                                If (myReader.NodeType = XmlNodeType.Element) AndAlso (myReader.Name = "Property") Then
                                                    .myAddProperty(myReader, AppendToColumn)
                                                End If
                                                myReader.Skip()
                                            End While
                                        End If
                                    Case "Property"
                                        .myAddProperty(myReader, AppendToColumn)
                                End Select
                        End Select
                        myReader.Skip()

                    End While

                End Using

            End With
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try


            ' If the answer is No, the form stays open and nothing is imported.
            If (MessageBox.Show(Me, My.Resources.XMLImport_Properties_OnStart, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes) Then
                Exit Sub
            End If

            With Me.XmlImport_DataDS1
                Using myReader As XmlReader = XmlReader.Create(Me.myFileName)
                    myReader.ReadStartElement("VelvatorCollection")

                    While Not myReader.EOF
                        Select Case myReader.NodeType
                            Case XmlNodeType.Element
                                Select Case myReader.Name
                                    Case "PropertyGroup"
                                        If Not myReader.IsEmptyElement Then
                                            ' The attribute is read before ReadStartElement,
                                            ' because the reader then moves onto the children and
                                            ' the group's attributes can no longer be read.
                                            ' Properties outside any group get Nothing as their
                                            ' group name.
                                            Dim PGrName As String = myReader.GetAttribute("Name")
                                            myReader.ReadStartElement()
                                            While myReader.NodeType <> XmlNodeType.EndElement
                                                If (myReader.NodeType = XmlNodeType.Element) AndAlso (myReader.Name = "Property") Then
                                                    .myImportProperty(myReader, PGrName, myCollector)
                                                End If
                                                myReader.Skip()
                                            End While
                                        End If
                                    Case "Property"
                                        .myImportProperty(myReader, Nothing, myCollector)
                                End Select
                        End Select
                        myReader.Skip()

                    End While

                End Using

            End With
            MessageBox.Show(Me, String.Format(My.Resources.XMLImport_Properties_OnEnd, myFileName))
            ' Setting OK here is what makes myStartDialog return True. An exception instead shows
            ' its message and leaves the form open.
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
End Class
