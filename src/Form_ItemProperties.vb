' A form that shows a collector's item property groups in CtrlItemProperties, the values of the
' selected item property in CtrlItemValues, and the selected object in PropertyGrid1. Setting
' myCollector moves the read-only event subscription to the new collector, loads its groups and
' colours, and then syncs edit mode. A selection in the groups control drives both the grid and
' the values control, and LockSetting keeps the values control's echo from overriding the grid.
' Closing the form clears the collector, which detaches the handler.
Option Explicit On 

Imports VelvatorCollectorEngine

Public Class Form_ItemProperties

    Private m_Collector As Collector
    Private LockSetting As Boolean


    Public Property myCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal Value As Collector)
            ' Detach from the previous collector first, so that it stops calling into this form
            ' once it is replaced.
            If Not m_Collector Is Nothing Then
                RemoveHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged
            End If
            m_Collector = Value
            If m_Collector Is Nothing Then
                CtrlItemProperties.OurItemPropertyGroups = Nothing
                CtrlItemValues.myItemProperty = Nothing
            Else
                CtrlItemProperties.OurItemPropertyGroups = m_Collector.ItemPropertyGroups
            End If
            If Not m_Collector Is Nothing Then
                AddHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged
                ' Colours are applied only for a non-null collector; clearing it keeps the current
                ' colours.
                CtrlItemProperties.BackColor = m_Collector.UI_ColorA
                CtrlItemValues.BackColor = m_Collector.UI_ColorA
                PropertyGrid1.HelpBackColor = m_Collector.UI_ColorA
                PropertyGrid1.ViewBackColor = m_Collector.UI_ColorB
                Me.BackColor = m_Collector.UI_ColorBack
            End If
            ' Called directly to sync edit mode with the new collector; when the collector is
            ' Nothing it changes nothing.
            OnIsReadOnlyChanged(Me)
        End Set
    End Property

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Runs the property setter, which removes the OnIsReadOnlyChanged handler.
        myCollector = Nothing
        MyBase.OnClosed(e)
    End Sub

    Private Sub CtrlItemProperties_OnCurrentChange(ByVal caller As Object, ByVal current As Object, ByVal OnlyChangedName As Boolean) Handles CtrlItemProperties.MyOnCurrentChangeEvent
        Try
            ' Errors raised by the grid for this object are ignored.
            Me.PropertyGrid1.SelectedObject = current
        Catch ex As Exception
        End Try
        ' If assigning the values control raises its change event, that handler sees the lock and
        ' leaves the grid showing current.
        LockSetting = True
        Try
            ' A selection that is not an ItemProperty, such as a group, empties the values
            ' control.
            If TypeOf current Is ItemProperty Then
                CtrlItemValues.myItemProperty = current
            Else
                CtrlItemValues.myItemProperty = Nothing
            End If
        Finally
            LockSetting = False
        End Try
    End Sub


    Private Sub CtrlItemValues_MyOnCurrentChangeEvent(ByVal caller As Object, ByVal current As Object, ByVal OnlyChangedName As Boolean) Handles CtrlItemValues.MyOnCurrentChangeEvent
        If LockSetting Then Exit Sub
        Try
            Me.PropertyGrid1.SelectedObject = current
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnIsReadOnlyChanged(ByVal sender As Object)
        If Not myCollector Is Nothing Then
            ' Edit mode is the inverse of IsReadOnly for both controls.
            CtrlItemProperties.OurIsEditMode = Not myCollector.IsReadOnly
            CtrlItemValues.MyIsEditMode = Not myCollector.IsReadOnly
        End If
    End Sub
End Class
