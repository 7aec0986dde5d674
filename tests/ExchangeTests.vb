Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' Each test gets a new instance, so the two-group collection built by the constructor and its
''' temporary folder are fresh every time. The tests write their exported files into that folder and
''' load them back from it.
''' </summary>
Public Class ExchangeTests

    Private c As New Collector
    Private country As New ItemProperty With {.Name = "Country", .Type = ItemPropertyTypes.Tree, .ShowFilterOnStart = True}
    Private year As New ItemProperty With {.Name = "Year", .Type = ItemPropertyTypes.Integer, .GroupEveryN = 10, .AutoAddNewValues = False}
    Private colour As New ItemProperty With {.Name = "Colour", .Type = ItemPropertyTypes.Color}
    ''' <summary>
    ''' The folder name is random under the system temp path, so runs do not share files. The
    ''' constructor creates the folder before anything is saved into it.
    ''' </summary>
    Private dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(dir)
        Dim coins As New ItemPropertyGroup With {.Name = "Coins"}
        Dim look As New ItemPropertyGroup With {.Name = "Look"}
        c.ItemPropertyGroups.Add(coins)
        c.ItemPropertyGroups.Add(look)
        coins.Properties.Add(country)
        coins.Properties.Add(year)
        look.Properties.Add(colour)
        country.ValuesMain.Add(New ItemValue("Europe"))
        ' The text holds a comma and double quotes on purpose. The CSV test expects it wrapped in
        ' quotes with each inner quote doubled, and the XML test expects it back unchanged.
        country.ValuesMain(0).Children.Add(New ItemValue("Poland, ""PL"""))
        country.ValuesMain.Add(New ItemValue("Asia"))
        year.ValuesMain.Add(New ItemValue(1990))
        colour.ValuesMain.Add(New ItemValue(Color.Gold))
        ' The collection is saved before any picture is added. An item of an unsaved collection
        ' throws InvalidOperationException from SubDir_AddPicture (see ItemsWindowExtrasTests), so
        ' the saved file gives the item folder a base path.
        c.Save(Path.Combine(dir, "a.col"))
        Dim zloty As Item = c.Items.AddNew()
        zloty.Name = "Zloty"
        zloty.Description = "Round"
        ' Zloty takes the child value Poland rather than Europe. The export must therefore write
        ' the value as nested under its parent, and the import must rebuild that tree.
        zloty.SetValue_One(country, country.ValuesMain(0).Children(0))
        zloty.SetValue_One(year, year.ValuesMain(0))
        zloty.SetValue_One(colour, colour.ValuesMain(0))
        Dim png As String = Path.Combine(dir, "coin.png")
        ' A real 2x2 image file is written so that SubDir_AddPicture has something to copy into
        ' the item's own folder.
        Using b As New Bitmap(2, 2)
            b.Save(png)
        End Using
        zloty.SubDir_AddPicture(png)
        ' Zloty ends up with one copied file and one URL picture, which is why the XML export
        ' expects two Picture elements.
        zloty.AdditionalPictures.Add(New ItemPicture(zloty, ItemPicture.Types.url, "http://localhost/yen.png"))
        Dim yen As Item = c.Items.AddNew()
        yen.Name = "Yen"
        ' Yen gets only a country, so its Year and Colour cells come out empty in the CSV
        ' ("Yen,,Asia,,").
        yen.SetValue_One(country, country.ValuesMain(1))
    End Sub

    ''' <summary>
    ''' Shows the dialog as the program does, runs the steps in it, and answers Yes to each
    ''' message box it shows.
    ''' </summary>
    Private Shared Sub RunDialog(ByVal d As Form, ByVal steps As Action)
        ' ShowDialog blocks in its own message loop, so the work is driven by two Windows Forms
        ' timers that tick on that loop. The run timer stops itself before calling the steps, so
        ' they run once. The answer timer keeps firing every 50 ms until the dialog closes, and
        ' ShowDialog returns only after that close, which the steps' OK click is meant to cause.
        Using run As New Timer With {.Interval = 50}, answer As New Timer With {.Interval = 50}
            AddHandler run.Tick, Sub()
                                     run.Stop()
                                     steps()
                                 End Sub
            AddHandler answer.Tick, Sub()
                                        ' The list is copied first, because setting DialogResult
                                        ' on a modal form closes it and changes OpenForms while it
                                        ' is being walked. The dialog under test is excluded so
                                        ' that only the message boxes it raises are answered.
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x IsNot d).ToList
                                            f.DialogResult = DialogResult.Yes
                                        Next
                                    End Sub
            run.Start()
            answer.Start()
            d.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The format index is the combo entry the tests rely on: 0 writes XML, 1 writes the Excel
    ''' sheet and 2 writes CSV. The returned path is the same one typed into the dialog.
    ''' </summary>
    Private Function ExportItems(ByVal format As Integer, ByVal name As String) As String
        Dim fileName As String = Path.Combine(dir, name)
        Using d As New XMLExport_Items With {.myCollector = c, .myItems = c.Items.ToList}
            RunDialog(d, Sub()
                             d.ComboBox_Format.SelectedIndex = format
                             d.TextBox_Filename.Text = fileName
                             ' All items are ticked and pictures are included, so the export
                             ' covers both items and Zloty's two pictures.
                             d.CheckList_SelectAll_Button.PerformClick()
                             d.Pictures_CheckBox.Checked = True
                             d.OK_Button.PerformClick()
                         End Sub)
        End Using
        Return fileName
    End Function

    Private Function ExportProperties() As String
        Dim fileName As String = Path.Combine(dir, "props.xml")
        Using d As New XMLExport_Properties With {.myCollector = c}
            RunDialog(d, Sub()
                             d.TextBox_Filename.Text = fileName
                             d.OK_Button.PerformClick()
                         End Sub)
        End Using
        Return fileName
    End Function

    <Fact>
    Public Sub ExportItems_WritesItemsValuesAndPicturesAsXml()
        Dim x As XElement = XElement.Load(ExportItems(0, "items.xml"))
        Assert.Equal("VelvatorCollection", x.Name.LocalName)
        Dim zloty As XElement = x.Elements("Item").First()
        Assert.Equal("Round", CStr(zloty.Attribute("Description")))
        Dim place As XElement = zloty.Elements("Property").First(Function(p) CStr(p.Attribute("Name")) = "Country")
        ' Poland is the child of Europe, so its text sits in a Value element nested inside the
        ' parent's Value.
        Assert.Equal("Poland, ""PL""", CStr(place.Element("Value").Element("Value").Attribute("Text")))
        Assert.Equal(2, zloty.Elements("Picture").Count)
    End Sub

    <Fact>
    Public Sub ExportItems_WritesTheTableAsCsvAndAsAnExcelSheet()
        Dim lines As String() = File.ReadAllLines(ExportItems(2, "items.csv"))
        Assert.Equal("Name,Description,Country,Year,Colour", lines(0))
        ' Worked example for the CSV cell: Poland, "PL" has each quote doubled and is then wrapped
        ' in quotes, giving "Poland, ""PL""". The colour is written by its name, Gold.
        Assert.Equal("Zloty,Round,""Poland, """"PL"""""",1990,Gold", lines(1))
        Assert.Equal("Yen,,Asia,,", lines(2))
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim sheet As XElement = XElement.Load(ExportItems(1, "items.xls"))
        Dim rows As List(Of XElement) = sheet.Descendants(ss + "Row").ToList
        ' There is one header row plus one row per item, so two items give three rows. The sheet
        ' lives in the SpreadsheetML namespace declared above.
        Assert.Equal(3, rows.Count)
        Assert.Equal(6, rows(0).Elements(ss + "Cell").Count)
        Assert.Equal("Zloty", rows(1).Descendants(ss + "Data").First().Value)
    End Sub

    <Fact>
    Public Sub ExportedFiles_ImportIntoAnEmptyCollectionAsTheyWere()
        ' Properties are exported and imported before items, so that the item import finds
        ' Country, Year and Colour already present in the empty collection.
        Dim props As String = ExportProperties()
        Dim items As String = ExportItems(0, "items.xml")
        Dim b As New Collector
        ' The empty target collection is saved to a random file so it has a base path. Zloty's
        ' picture file can then be copied into an item folder during import.
        b.Save(Path.Combine(dir, Path.GetRandomFileName()))
        Using d As New XMLImport_Properties With {.myCollector = b, .myFileName = props}
            ' AddressOf binds the delegate to this dialog's OK button, so the only step is
            ' pressing OK.
            RunDialog(d, AddressOf d.OK_Button.PerformClick)
        End Using
        Using d As New XMLImport_Items With {.myCollector = b, .myFileName = items}
            RunDialog(d, AddressOf d.OK_Button.PerformClick)
        End Using

        Assert.Equal({"Coins", "Look"}, b.ItemPropertyGroups.Select(Function(g) g.Name))
        Dim bYear As ItemProperty = b.ItemPropertyGroups(0).Properties(1)
        Assert.Equal(ItemPropertyTypes.Integer, bYear.Type)
        Assert.Equal(10, bYear.GroupEveryN)
        Assert.False(bYear.AutoAddNewValues)
        Assert.True(b.ItemPropertyGroups(0).Properties(0).ShowFilterOnStart)
        ' The country values are compared as text in order, so both the order and the Europe/Asia
        ' values must survive the round trip.
        Assert.Equal(country.Values.Select(Function(v) v.ToString), b.ItemPropertyGroups(0).Properties(0).Values.Select(Function(v) v.ToString))
        Assert.Equal({"Zloty", "Yen"}, b.Items.Select(Function(i) i.Name))
        Dim bZloty As Item = b.Items(0)
        Assert.Equal("Round", bZloty.Description)
        ' Assert.Same requires the imported item to point at the imported Poland value object
        ' itself, not at an equal copy.
        Assert.Same(b.ItemPropertyGroups(0).Properties(0).ValuesMain(0).Children(0), bZloty.GetValue(b.ItemPropertyGroups(0).Properties(0)))
        Assert.Equal(1990, bZloty.GetValue(bYear).ValueInteger)
        ' A colour value is stored as its ARGB integer, so Gold is compared through ToArgb.
        Assert.Equal(Color.Gold.ToArgb, bZloty.GetValue(b.ItemPropertyGroups(1).Properties(0)).ValueInteger)
        ' Exactly one file must exist in the new item's folder: the copied picture. The URL
        ' picture stays a URL.
        Assert.Single(Directory.GetFiles(bZloty.SubDir_FullPath))
        Assert.Equal("http://localhost/yen.png", bZloty.AdditionalPictures.Single().Url)
    End Sub

    <Fact>
    Public Sub ImportItems_LeavesOutUntickedItemsAndMapsOrCreatesProperties()
        Dim items As String = ExportItems(0, "items.xml")
        Dim b As New Collector
        Dim g As New ItemPropertyGroup With {.Name = "Mine"}
        b.ItemPropertyGroups.Add(g)
        Dim land As New ItemProperty With {.Name = "Land", .Type = ItemPropertyTypes.Tree}
        g.Properties.Add(land)
        land.ValuesMain.Add(New ItemValue("Asia"))
        Using d As New XMLImport_Items With {.myCollector = b, .myFileName = items}
            RunDialog(d, Sub()
                             ' Row 1 of the items read from the file is Yen, the second item
                             ' exported. Unticking it leaves Zloty as the only imported item.
                             d.myXmlImport_DataDS.myItemsFromXML(1).ItemImport = False
                             ' Country from the file is mapped onto the existing Land property
                             ' instead of being created. Asia already exists there, so only Europe
                             ' with its child Poland is appended after it.
                             d.myXmlImport_DataDS.MyPropertiesFromXML.Cast(Of XMLImport_DataDS.MyPropertiesFromXMLRow).Single(Function(r) r.PropName = "Country").AppendTo = "Land"
                             d.OK_Button.PerformClick()
                         End Sub)
        End Using
        Dim zloty As Item = b.Items.Single()
        Assert.Equal({"Asia", "Europe"}, land.ValuesMain.Select(Function(v) v.ToString))
        Assert.Same(land.ValuesMain(1).Children.Single(), zloty.GetValue(land))
        ' Year and Colour have no mapping, so the import puts them into a new group named Import
        ' after the existing one.
        Assert.Equal({"Mine", "Import"}, b.ItemPropertyGroups.Select(Function(x) x.Name))
        Assert.Equal({"Year", "Colour"}, b.ItemPropertyGroups(1).Properties.Select(Function(p) p.Name))

        Dim empty As String = Path.Combine(dir, "empty.xml")
        ' A root element with no Item children imports nothing, so the collection still holds only
        ' Zloty.
        File.WriteAllText(empty, "<VelvatorCollection/>")
        Using d As New XMLImport_Items With {.myCollector = b, .myFileName = empty}
            RunDialog(d, AddressOf d.OK_Button.PerformClick)
        End Using
        Assert.Single(b.Items)
    End Sub
End Class
