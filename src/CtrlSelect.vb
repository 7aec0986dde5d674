' Manages a stack of filter rows held in TableLayoutPanel1, plus a separate bottom row used to
' pick new properties. Assigning a collector clears every row and adds one empty row. A row whose
' group is cleared is removed while others remain, and a property picked in the bottom row is
' moved into a free row. ShowLastOne runs after these changes to set whether the bottom row is
' visible. Value changes from any row are re-raised as mySelectValuesChanged.
Imports VelvatorCollectorEngine

Public Class CtrlSelect

#Region "Events"
    ''' <summary>
    ''' Raised for any row's value change and after any row's group change, passing the row
    ''' involved.
    ''' </summary>
    Event mySelectValuesChanged(ByVal sender As CtrlSelectOneProp, ByVal e As System.EventArgs)
#End Region

#Region "myObjects"
    Private m_Collector As VelvatorCollectorEngine.Collector
#End Region

#Region "myProperty"
    ''' <summary>
    ''' Setting this also gives the collector to the bottom row, then rebuilds the panel through
    ''' Fill, discarding existing rows and their selections.
    ''' </summary>
    Public Property myCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As Collector)
            m_Collector = value
            CtrlSelectOneProp_Bottom.myCollector = value
            Fill()
        End Set
    End Property

    ''' <summary>
    ''' Rows returning Nothing or no values are skipped, so the list is empty when no filter has
    ''' chosen values.
    ''' </summary>
    Public ReadOnly Property myCurrentValues() As List(Of ItemValuesSelected)
        Get
            Dim aList As New List(Of ItemValuesSelected)
            For Each aCtrl As CtrlSelectOneProp In Me.TableLayoutPanel1.Controls
                Dim aValues As ItemValuesSelected = aCtrl.myCurrentValues
                If aValues IsNot Nothing AndAlso aValues.Values.Count > 0 Then
                    aList.Add(aValues)
                End If
            Next
            Return aList
        End Get
    End Property
#End Region

#Region "public"
    Public Sub myAddFilter(ByVal prop As VelvatorCollectorEngine.ItemProperty)
        Dim aCtrl As CtrlSelectOneProp = Nothing

        ' Only the first row is reused, and only while it has no group; e.g. with one grouped row,
        ' a new second row receives the property.
        If Me.TableLayoutPanel1.Controls.Count > 0 Then
            aCtrl = CType(Me.TableLayoutPanel1.Controls(0), CtrlSelectOneProp)
            If aCtrl.myCurrentGroup IsNot Nothing Then
                aCtrl = Nothing
            End If
        End If
        If aCtrl Is Nothing Then
            aCtrl = AddCtrl()
        End If
        aCtrl.myCurrentProp = prop
        ShowLastOne()
    End Sub
#End Region

#Region "private"
    Private Sub Fill()
        ' Runs backwards because each removal shifts the later indices down.
        For i As Integer = Me.TableLayoutPanel1.Controls.Count - 1 To 0 Step -1
            RemoveCtrl(CType(Me.TableLayoutPanel1.Controls(i), CtrlSelectOneProp))
        Next
        ' With no collector the panel stays empty and ShowLastOne hides the bottom row.
        If m_Collector IsNot Nothing Then
            AddCtrl()
        End If

        ShowLastOne()
    End Sub

    Private Sub myOnGroupChanged(ByVal sender As CtrlSelectOneProp, ByVal e As EventArgs)
        ' The last remaining row is kept even when its group is cleared, so this handler never
        ' empties the panel.
        If sender.myCurrentGroup Is Nothing AndAlso Me.TableLayoutPanel1.Controls.Count > 1 Then
            RemoveCtrl(sender)
        End If
        ShowLastOne()
        myOnSelectValuesChanged(sender, New EventArgs)
    End Sub

    Private Sub CtrlSelectOneProp_Bottom_myGroupChanged(ByVal sender As CtrlSelectOneProp, ByVal e As EventArgs) Handles CtrlSelectOneProp_Bottom.myGroupChanged
        ' A property chosen in the bottom row goes to the last panel row if that row has no group
        ' yet, otherwise to a new row, and the bottom row is then reset for the next pick.
        If sender.myCurrentProp IsNot Nothing Then
            Dim aTarget As CtrlSelectOneProp = Nothing
            If Me.TableLayoutPanel1.Controls.Count > 0 Then
                aTarget = CType(Me.TableLayoutPanel1.Controls(Me.TableLayoutPanel1.Controls.Count - 1), CtrlSelectOneProp)
                If aTarget.myCurrentGroup IsNot Nothing Then
                    aTarget = Nothing
                End If
            End If
            If aTarget Is Nothing Then
                aTarget = AddCtrl()
                ShowLastOne()
            End If
            aTarget.myCurrentProp = sender.myCurrentProp
            sender.myCurrentProp = Nothing
        Else
            ' With no property, the bottom row's property is only cleared when a group is set.
            If sender.myCurrentGroup IsNot Nothing Then
                sender.myCurrentProp = Nothing
            End If
        End If
    End Sub

    Private Sub RemoveCtrl(ByVal c As CtrlSelectOneProp)
        ' Handlers are detached before the row is removed and disposed, so the removed row no
        ' longer reports to this control.
        RemoveHandler c.myGroupChanged, New SyriLin.CtrlSelectOneProp.myGroupChangedEventHandler(AddressOf Me.myOnGroupChanged)
        RemoveHandler c.mySelectValuesChanged, New SyriLin.CtrlSelectOneProp.mySelectValuesChangedEventHandler(AddressOf Me.myOnSelectValuesChanged)
        Me.TableLayoutPanel1.Controls.Remove(c)
        c.myCollector = Nothing
        c.Dispose()
    End Sub

    Private Function AddCtrl() As CtrlSelectOneProp
        Dim aCtrl As New CtrlSelectOneProp
        aCtrl.myCollector = m_Collector
        aCtrl.Dock = DockStyle.Fill
        AddHandler aCtrl.myGroupChanged, AddressOf Me.myOnGroupChanged
        AddHandler aCtrl.mySelectValuesChanged, AddressOf Me.myOnSelectValuesChanged
        Me.TableLayoutPanel1.Controls.Add(aCtrl)
        Return aCtrl
    End Function

    ''' <summary>
    ''' Shows the bottom row with two or more rows, or one row that has a group; hides it when the
    ''' panel is empty or its single row has no group.
    ''' </summary>
    Private Sub ShowLastOne()
        If Me.TableLayoutPanel1.Controls.Count > 1 Then
            CtrlSelectOneProp_Bottom.Visible = True
        ElseIf Me.TableLayoutPanel1.Controls.Count = 0 Then
            CtrlSelectOneProp_Bottom.Visible = False
        Else
            Dim aCtrl As CtrlSelectOneProp = CType(Me.TableLayoutPanel1.Controls(0), CtrlSelectOneProp)
            If aCtrl.myCurrentGroup Is Nothing Then
                CtrlSelectOneProp_Bottom.Visible = False
            Else
                CtrlSelectOneProp_Bottom.Visible = True
            End If
        End If
    End Sub

    Public Sub myOnSelectValuesChanged(ByVal sender As CtrlSelectOneProp, ByVal e As EventArgs)
        RaiseEvent mySelectValuesChanged(sender, e)
    End Sub
#End Region

End Class
