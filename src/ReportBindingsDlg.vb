''' <summary>
''' Dialog for editing a report's bindings in a grid. Assigning OurReport fills four binding
''' sources: the report's own Bindings list, the collector's Color-typed item properties, every item
''' from all report sections, and the Color-typed properties of ReportItem with readable labels.
''' Rows added in the grid become ReportBinding objects tied to the current report, so OurReport
''' must be set before rows are added. OK closes only when the bindings pass CheckFields.
''' </summary>
Public Class ReportBindingsDlg

    Private m_Report As VelvatorCollectorEngine.Report

    Public Property OurReport As VelvatorCollectorEngine.Report
        Get
            Return m_Report
        End Get
        Set(value As VelvatorCollectorEngine.Report)

            ' Assigning the report already shown does nothing, so the lists are not rebuilt.
            If value IsNot m_Report Then
                m_Report = value

                ' The grid edits the report's Bindings object directly, so changes stay in it even
                ' if the dialog is cancelled.
                ReportBindingListBindingSource.DataSource = m_Report.Bindings

                Dim item_list As New List(Of VelvatorCollectorEngine.ItemProperty)
                ' Only properties of type Color are offered. For example, a group with one text
                ' and one color property adds just the color one.
                For Each propsgrp In m_Report.Collector.ItemPropertyGroups
                    For Each prop In propsgrp.Properties
                        If prop.Type = VelvatorCollectorEngine.ItemPropertyTypes.Color Then
                            item_list.Add(prop)
                        End If
                    Next
                Next
                ItemPropertyBindingSource.DataSource = item_list

                Dim rpt_item_list As New List(Of VelvatorCollectorEngine.ReportItem)
                For Each sec In m_Report.Sections
                    For Each itm In sec.Items
                        rpt_item_list.Add(itm)
                    Next
                Next
                ReportItemListBindingSource.DataSource = rpt_item_list

                Dim propnames As New List(Of PropName)
                ' Reflection lists ReportItem's public properties and keeps only those of type
                ' System.Drawing.Color as binding targets.
                For Each propinfo In GetType(VelvatorCollectorEngine.ReportItem).GetProperties()
                    If propinfo.PropertyType Is GetType(System.Drawing.Color) Then
                        ' Get attributes
                        Dim displayname As String = Nothing
                        Dim attrs As Object = propinfo.GetCustomAttributes(False)
                        If attrs IsNot Nothing Then
                            For Each attr In attrs
                                ' If more than one PROPNameAttribute is present, the last one
                                ' found sets the label.
                                If TypeOf attr Is VelvatorCollectorEngine.PROPNameAttribute Then
                                    displayname = CType(attr, VelvatorCollectorEngine.PROPNameAttribute).DisplayName
                                End If
                            Next
                        End If
                        ' Without the attribute, the label falls back to the property's own name.
                        If displayname Is Nothing Then displayname = propinfo.Name
                        propnames.Add(New PropName() With {.RealName = propinfo.Name, .DisplayName = displayname})
                    End If
                Next

                PropNameBindingSource.DataSource = propnames
            End If

        End Set
    End Property

    ''' <summary>
    ''' Row type for the target list, pairing the property name used in binding with the label shown
    ''' to the user.
    ''' </summary>
    Public Class PropName
        Private m_RealName As String
        Private m_DisplayName As String

        Public Property RealName As String
            Get
                Return m_RealName
            End Get
            Set(value As String)
                m_RealName = value
            End Set
        End Property

        Public Property DisplayName As String
            Get
                Return m_DisplayName
            End Get
            Set(value As String)
                m_DisplayName = value
            End Set
        End Property
    End Class

    Private Sub ReportBindingListBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles ReportBindingListBindingSource.AddingNew
        Dim newBinding As New VelvatorCollectorEngine.ReportBinding
        ' Each new binding is linked to the dialog's report before the grid receives it.
        newBinding.Report = Me.OurReport
        e.NewObject = newBinding
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Try
            ' A failed check throws, and the Catch below shows the resource message while the
            ' dialog stays open.
            If Not OurReport.Bindings.CheckFields() Then
                Throw New ApplicationException(My.Resources.ReportBindingsDlg_AfterCheckFields)
            Else
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handling DataError shows the exception's message instead of the grid's default error dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        If e IsNot Nothing AndAlso e.Exception IsNot Nothing Then
            MessageBox.Show(Me, e.Exception.Message)
        End If
    End Sub
End Class
