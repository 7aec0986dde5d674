Imports System.Reflection
Imports System.Windows.Forms
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' These tests drive the property editor through the main window and also check the model rules it
''' relies on, that is, removal and typed parsing, without any window.
''' </summary>
Public Class ItemPropertiesWindowTests

    Private Shared Function OpenWindow(ByVal main As Form_Main) As Form_ItemProperties
        ' The main form is shown before the menu click so the properties window can open as its
        ' MDI child. Single() fails if the click opens no window or more than one.
        main.Show()
        main.ItemProperties_MenuItem.PerformClick()
        Return main.MdiChildren.OfType(Of Form_ItemProperties).Single()
    End Function

    Private Shared Sub Rename(ByVal tree As TreeView, ByVal node As TreeNode, ByVal text As String)
        ' OnAfterLabelEdit is protected, so it is called by reflection. This raises AfterLabelEdit
        ' as if the user had finished typing the new text into the node.
        GetType(TreeView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, {New NodeLabelEditEventArgs(node, text)})
    End Sub

    <Fact>
    Public Sub GroupsPropertiesAndValues_AreBuiltRenamedAndDeletedThroughTheWindow()
        Using main As New Form_Main
            Dim c As Collector = main.OurCollector
            Dim f As Form_ItemProperties = OpenWindow(main)
            Dim props As ItemProperties_Ctrl = f.CtrlItemProperties
            Dim values As ItemValues_Ctrl = f.CtrlItemValues

            props.ToolStripButton_NewGroup.PerformClick()
            Dim g As ItemPropertyGroup = c.ItemPropertyGroups.Single()
            ' The root node stands for the group, so finishing its label edit renames the group.
            Rename(props.TreeView_Properties, props.TreeView_Properties.Nodes(0), "Coins")
            props.ToolStripButton_NewProperty.PerformClick()
            Dim p As ItemProperty = g.Properties.Single()
            Assert.Equal("Coins", g.Name)
            Assert.Equal(SyriLin.My.Resources.CtrlItemProperties_NewProperty, p.Name)
            ' The new property becomes the current one in both the values control and the property
            ' grid.
            Assert.Same(p, values.myItemProperty)
            Assert.Same(p, f.PropertyGrid1.SelectedObject)

            values.ToolStripButton_NewValue.PerformClick()
            ' The sub-value lands under the value just created, giving one value with one child.
            values.ToolStripButton_NewSubValue.PerformClick()
            Dim v As ItemValue = p.ValuesMain.Single()
            Dim sv As ItemValue = v.Children.Single()
            Assert.Equal(SyriLin.My.Resources.CtrlItemValues_NewSubValue, sv.ToString)
            Rename(values.TreeView_Values, values.TreeView_Values.Nodes(0), "Europe")
            Assert.Equal("Europe", v.ToString)

            values.TreeView_Values.SelectedNode = values.TreeView_Values.Nodes(0).Nodes(0)
            ' Deletion goes from the leaves upward: sub-value, then property, then group. Each
            ' step removes the selected node's object from its owning list.
            values.DeleteSelected()
            Assert.Empty(v.Children)
            props.TreeView_Properties.SelectedNode = props.TreeView_Properties.Nodes(0).Nodes(0)
            props.DeleteSelected()
            Assert.Empty(g.Properties)
            props.TreeView_Properties.SelectedNode = props.TreeView_Properties.Nodes(0)
            props.DeleteSelected()
            Assert.Empty(c.ItemPropertyGroups)
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyCollector_LocksTheCommands()
        Using main As New Form_Main
            Dim c As Collector = main.OurCollector
            Dim g As New ItemPropertyGroup With {.Name = "Coins"}
            c.ItemPropertyGroups.Add(g)
            Dim f As Form_ItemProperties = OpenWindow(main)
            ' Switching the collector to read-only turns edit mode off in both controls. The
            ' new-group, new-property and delete commands that follow must leave the existing
            ' group untouched and empty.
            main.ReadOnly_MenuItem.PerformClick()
            Dim props As ItemProperties_Ctrl = f.CtrlItemProperties
            Assert.False(props.OurIsEditMode)
            Assert.False(f.CtrlItemValues.MyIsEditMode)
            props.ToolStripButton_NewGroup.PerformClick()
            props.TreeView_Properties.SelectedNode = props.TreeView_Properties.Nodes(0)
            props.ToolStripButton_NewProperty.PerformClick()
            props.DeleteSelected()
            Assert.Same(g, c.ItemPropertyGroups.Single())
            Assert.Empty(g.Properties)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingValuesOrProperties_TakesThemFromTheItems()
        Dim c As New Collector
        Dim g As New ItemPropertyGroup
        c.ItemPropertyGroups.Add(g)
        Dim country As New ItemProperty
        Dim year As New ItemProperty
        g.Properties.Add(country)
        g.Properties.Add(year)
        country.ValuesMain.Add(New ItemValue("Europe"))
        country.ValuesMain(0).Children.Add(New ItemValue("Poland"))
        year.ValuesMain.Add(New ItemValue(1990))
        ' Year is also shown as a list column, which gives the property removal below a
        ' ShowProperty to take away.
        c.ShowProperties.Add(New ShowProperty(c, year))
        Dim i As Item = c.Items.AddNew()
        i.SetValue_One(country, country.ValuesMain(0).Children(0))
        i.SetValue_One(year, year.ValuesMain(0))

        ' Removing Europe also removes its child Poland from the item, so Country reads as
        ' Nothing, while the item's Year value stays.
        country.ValuesMain.RemoveAt(0)
        Assert.Null(i.GetValue(country))
        Assert.NotNull(i.GetValue(year))
        ' Removing a property drops every association items had with it, and every list column for
        ' it.
        g.Properties.Remove(year)
        Assert.Empty(i.Assocations)
        Assert.Empty(c.ShowProperties)
    End Sub

    <Fact>
    Public Sub AValueIsReadInTheKindOfItsProperty()
        Dim g As New ItemPropertyGroup
        ' Each text is read in the kind of its property. Color appears twice to cover both a
        ' colour name and a hex code.
        Dim kinds() As ItemPropertyTypes = {ItemPropertyTypes.Integer, ItemPropertyTypes.Decimal, ItemPropertyTypes.DateTime, ItemPropertyTypes.Color, ItemPropertyTypes.Color, ItemPropertyTypes.Text}
        ' The decimal and date texts are built with the current culture, so reading them back
        ' works whatever the machine's locale.
        Dim texts() As String = {"12", (2.5).ToString, New Date(2001, 2, 3).ToShortDateString, "Gold", "#102030", "12"}
        Dim v(5) As ItemValue
        For k As Integer = 0 To 5
            Dim p As New ItemProperty With {.Type = kinds(k)}
            g.Properties.Add(p)
            ' The value joins its property before Value is set, so its text is read in that
            ' property's kind.
            v(k) = New ItemValue
            p.ValuesMain.Add(v(k))
            v(k).Value = texts(k)
        Next
        Assert.Equal(12, v(0).Value)
        Assert.Equal(2.5, v(1).ValueDouble)
        Assert.Equal(New Date(2001, 2, 3), v(2).ValueData)
        Assert.Equal(Color.Gold, v(3).ValueColor)
        Assert.Equal(Color.Gold.ToArgb, v(3).ValueInteger)
        Assert.Equal("Gold", v(3).ToString)
        ' Worked example: #102030 reads as red 0x10, green 0x20 and blue 0x30, compared through
        ' ToArgb with full alpha.
        Assert.Equal(Color.FromArgb(&H10, &H20, &H30).ToArgb, v(4).ValueInteger)
        ' Under the Text kind the same "12" that became the integer 12 stays a string.
        Assert.Equal("12", v(5).Value)
    End Sub
End Class
