Imports System.IO
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' These tests drive the file round trip through Form_Main's OpenFile and SaveFile, so the window's
''' code runs as well as Collector's.
''' </summary>
Public Class CollectorFileTests

    ''' <summary>
    ''' Adds the property to the group, with one top-level value per argument, in argument order.
    ''' </summary>
    Private Shared Function NewProperty(ByVal g As ItemPropertyGroup, ByVal name As String, ByVal type As ItemPropertyTypes, ParamArray values() As Object) As ItemProperty
        Dim p As New ItemProperty With {.Name = name, .Type = type}
        g.Properties.Add(p)
        For Each v As Object In values
            p.ValuesMain.Add(New ItemValue(v))
        Next
        Return p
    End Function

    Private Shared Function TempFile(ByVal name As String) As String
        ' Each call gets a fresh random folder. Tests therefore do not share files, and the
        ' BasePath check compares against a folder used only by this test.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    <Fact>
    Public Sub SaveAsThenOpen_BringsTheCollectionBackWhole()
        Dim c As New Collector
        Dim coins As New ItemPropertyGroup With {.Name = "Coins"}
        Dim look As New ItemPropertyGroup With {.Name = "Look"}
        c.ItemPropertyGroups.Add(coins)
        c.ItemPropertyGroups.Add(look)
        Dim country As ItemProperty = NewProperty(coins, "Country", ItemPropertyTypes.Tree, "Europe", "Asia")
        ' A nested value checks that sub-values survive. The assertion further down expects the
        ' parent listed before its child and before the next top-level value.
        country.ValuesMain(0).Children.Add(New ItemValue("Poland"))
        Dim year As ItemProperty = NewProperty(coins, "Year", ItemPropertyTypes.Integer, 1990)
        Dim bought As ItemProperty = NewProperty(look, "Bought", ItemPropertyTypes.DateTime, New Date(2001, 2, 3))
        Dim colour As ItemProperty = NewProperty(look, "Colour", ItemPropertyTypes.Color, Color.Gold)
        Dim coin As Item = c.Items.AddNew()
        coin.Name = "Zloty"
        coin.Description = "Round"
        coin.SubDir = "zloty"
        coin.AdditionalPictures.Add(New ItemPicture(coin, ItemPicture.Types.url, "http://localhost/z.png"))
        ' The item points at the nested value, so the later Assert.Same checks that the reference
        ' comes back as the loaded tree's own object.
        coin.SetValue_One(country, country.ValuesMain(0).Children(0))
        coin.SetValue_One(year, year.ValuesMain(0))
        coin.SetValue_One(bought, bought.ValuesMain(0))
        coin.SetValue_One(colour, colour.ValuesMain(0))
        c.ShowProperties.Add(New ShowProperty(c, year) With {.Width = 70})
        c.Reports.Add(New Report With {.Name = "List"})
        c.UI_Name_Width = 123

        Dim fileName As String = TempFile("coins.col")
        ' Separate windows are used for saving and opening, so only the file carries the
        ' collection across.
        Using main As New Form_Main
            main.OurCollector = c
            main.SaveFile(fileName)
        End Using
        Dim back As Collector
        Using main As New Form_Main
            main.OpenFile(fileName)
            back = main.OurCollector
        End Using

        Assert.NotSame(c, back)
        Assert.Equal(Path.GetDirectoryName(fileName), back.BasePath)
        Assert.Equal({"Coins", "Look"}, back.ItemPropertyGroups.Select(Function(g) g.Name))
        Dim bCountry As ItemProperty = back.ItemPropertyGroups(0).Properties(0)
        Assert.Same(back, bCountry.Collector)
        Assert.Equal({"Europe", "Poland", "Asia"}, bCountry.Values.Select(Function(v) v.ToString))
        Dim bItem As Item = back.Items.Single()
        Assert.Same(back, bItem.Collector)
        Assert.Equal("Round", bItem.Description)
        Assert.Equal("zloty", bItem.SubDir)
        Assert.Equal("http://localhost/z.png", bItem.AdditionalPictures.Single().Url)
        ' Assert.Same, not Equal: the item's value must be the very object in the property's value
        ' tree, not a copy.
        Assert.Same(bCountry.ValuesMain(0).Children(0), bItem.GetValue(bCountry))
        Assert.Same(bCountry, bItem.GetValue(bCountry).ItemProperty)
        Assert.Equal(1990, bItem.GetValue(back.ItemPropertyGroups(0).Properties(1)).ValueInteger)
        Assert.Equal(New Date(2001, 2, 3), bItem.GetValue(back.ItemPropertyGroups(1).Properties(0)).ValueData)
        ' A colour value is compared as its ARGB integer read through ValueInteger.
        Assert.Equal(Color.Gold.ToArgb, bItem.GetValue(back.ItemPropertyGroups(1).Properties(1)).ValueInteger)
        Assert.Equal(70, back.ShowProperties.Single().Width)
        Assert.Same(back.ItemPropertyGroups(0).Properties(1), back.ShowProperties.Single().ItemProperty)
        Assert.Same(back, back.Reports.Single().Collector)
        Assert.Equal(123, back.UI_Name_Width)
    End Sub

    <Fact>
    Public Sub OpeningAFileThatIsNoCollection_IsRefusedAndTheCollectionStays()
        Dim fileName As String = TempFile("notes.col")
        ' Plain text that holds no collection. Opening it must throw InvalidDataException and
        ' leave the same Collector object in place.
        File.WriteAllText(fileName, "just some notes")
        Using main As New Form_Main
            Dim before As Collector = main.OurCollector
            Assert.Throws(Of InvalidDataException)(Sub() main.OpenFile(fileName))
            Assert.Same(before, main.OurCollector)
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyMenu_SetsTheCollectorReadOnlyAndTellsItsWindows()
        Using main As New Form_Main
            Dim told As Integer
            ' Counts how many times the collection raises its read-only change.
            AddHandler main.OurCollector.OnIsReadOnlyChanged, Sub(s) told += 1
            ' The test expects the click to tick the menu item, which sets the collection
            ' read-only through the CheckedChanged handler.
            main.ReadOnly_MenuItem.PerformClick()
            Assert.True(main.OurCollector.IsReadOnly)
            ' Exactly one notification is expected for a single click.
            Assert.Equal(1, told)
        End Using
    End Sub
End Class
