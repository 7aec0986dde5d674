<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.CtrlSelectOneProp_Bottom = New SyriLin.CtrlSelectOneProp
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(150, 92)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CtrlSelectOneProp_Bottom
        '
        Me.CtrlSelectOneProp_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CtrlSelectOneProp_Bottom.Location = New System.Drawing.Point(0, 92)
        Me.CtrlSelectOneProp_Bottom.myCollector = Nothing
        Me.CtrlSelectOneProp_Bottom.myCurrentProp = Nothing
        Me.CtrlSelectOneProp_Bottom.myWithoutValues = True
        Me.CtrlSelectOneProp_Bottom.Name = "CtrlSelectOneProp_Bottom"
        Me.CtrlSelectOneProp_Bottom.Size = New System.Drawing.Size(150, 58)
        Me.CtrlSelectOneProp_Bottom.TabIndex = 0
        '
        'CtrlSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.CtrlSelectOneProp_Bottom)
        Me.Name = "CtrlSelect"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CtrlSelectOneProp_Bottom As SyriLin.CtrlSelectOneProp

End Class
