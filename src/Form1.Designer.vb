<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1FlexGridGroupPanel1 = New C1.Win.C1FlexGrid.C1FlexGridGroupPanel()
        Me.saveGrid = New System.Windows.Forms.Button()
        Me.restore = New System.Windows.Forms.Button()
        Me.resetSort = New System.Windows.Forms.Button()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.ColumnInfo = "10,1,0,0,0,-1,Columns:"
        Me.C1FlexGrid1.ColumnPickerInfo.SearchMode = C1.Win.C1FlexGrid.ColumnPickerSearchMode.Contains
        Me.C1FlexGrid1.ColumnPickerInfo.ShowColumnMenuItem = False
        Me.C1FlexGrid1.ColumnPickerInfo.ShowToolButton = False
        Me.C1FlexGrid1.Location = New System.Drawing.Point(3, 75)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Size = New System.Drawing.Size(957, 389)
        Me.C1FlexGrid1.TabIndex = 0
        Me.C1FlexGrid1.UseCompatibleTextRendering = False
        '
        'C1FlexGridGroupPanel1
        '
        Me.C1FlexGridGroupPanel1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Location = New System.Drawing.Point(3, 4)
        Me.C1FlexGridGroupPanel1.Name = "C1FlexGridGroupPanel1"
        Me.C1FlexGridGroupPanel1.Size = New System.Drawing.Size(957, 65)
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.BackColor = System.Drawing.Color.Transparent
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Border = New C1.Framework.Thickness(0, 0, 0, 0)
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Corners = 0
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Disabled.BackColor = System.Drawing.Color.Transparent
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Disabled.Border = New C1.Framework.Thickness(0, 0, 0, 0)
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Disabled.BorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Disabled.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Hot.BackColor = System.Drawing.Color.Transparent
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Hot.Border = New C1.Framework.Thickness(0, 0, 0, 0)
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Hot.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Hot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Image = Nothing
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Margins = New C1.Framework.Thickness(3, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.ClearButton.Padding = New C1.Framework.Thickness(0, 0, 0, 0)
        Me.C1FlexGridGroupPanel1.Styles.Common.BackColor = System.Drawing.SystemColors.Window
        Me.C1FlexGridGroupPanel1.Styles.Common.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Common.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Common.Disabled.BackColor = System.Drawing.SystemColors.Control
        Me.C1FlexGridGroupPanel1.Styles.Common.Disabled.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Common.Disabled.BorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Common.Disabled.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.C1FlexGridGroupPanel1.Styles.Common.DragMarkerColor = System.Drawing.SystemColors.Highlight
        Me.C1FlexGridGroupPanel1.Styles.Common.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1FlexGridGroupPanel1.Styles.Common.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.Common.Hot.BackColor = System.Drawing.SystemColors.Window
        Me.C1FlexGridGroupPanel1.Styles.Common.Hot.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Common.Hot.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Common.Hot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.Common.Margins = New C1.Framework.Thickness(0, 0, 0, 0)
        Me.C1FlexGridGroupPanel1.Styles.Common.Padding = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.BackColor = System.Drawing.SystemColors.Control
        Me.C1FlexGridGroupPanel1.Styles.Group.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Group.Corners = 0
        Me.C1FlexGridGroupPanel1.Styles.Group.Disabled.BackColor = System.Drawing.SystemColors.Control
        Me.C1FlexGridGroupPanel1.Styles.Group.Disabled.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.Disabled.BorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Group.Disabled.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.C1FlexGridGroupPanel1.Styles.Group.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.Group.Hot.BackColor = System.Drawing.SystemColors.ControlLight
        Me.C1FlexGridGroupPanel1.Styles.Group.Hot.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.Hot.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Group.Hot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.Styles.Group.Margins = New C1.Framework.Thickness(6, 1, 6, 2)
        Me.C1FlexGridGroupPanel1.Styles.Group.Padding = New C1.Framework.Thickness(4, 1, 2, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.Pressed.BackColor = System.Drawing.SystemColors.ControlDark
        Me.C1FlexGridGroupPanel1.Styles.Group.Pressed.Border = New C1.Framework.Thickness(1, 1, 1, 1)
        Me.C1FlexGridGroupPanel1.Styles.Group.Pressed.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.C1FlexGridGroupPanel1.Styles.Group.Pressed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.C1FlexGridGroupPanel1.TabIndex = 2
        Me.C1FlexGridGroupPanel1.Text = ""
        '
        'saveGrid
        '
        Me.saveGrid.Location = New System.Drawing.Point(167, 497)
        Me.saveGrid.Name = "saveGrid"
        Me.saveGrid.Size = New System.Drawing.Size(114, 23)
        Me.saveGrid.TabIndex = 3
        Me.saveGrid.Text = "Save Grid State"
        Me.saveGrid.UseVisualStyleBackColor = True
        '
        'restore
        '
        Me.restore.Location = New System.Drawing.Point(326, 500)
        Me.restore.Name = "restore"
        Me.restore.Size = New System.Drawing.Size(75, 23)
        Me.restore.TabIndex = 4
        Me.restore.Text = "Restore Grid State"
        Me.restore.UseVisualStyleBackColor = True
        '
        'resetSort
        '
        Me.resetSort.Location = New System.Drawing.Point(452, 497)
        Me.resetSort.Name = "resetSort"
        Me.resetSort.Size = New System.Drawing.Size(75, 23)
        Me.resetSort.TabIndex = 5
        Me.resetSort.Text = "Reset sort order"
        Me.resetSort.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 579)
        Me.Controls.Add(Me.resetSort)
        Me.Controls.Add(Me.restore)
        Me.Controls.Add(Me.saveGrid)
        Me.Controls.Add(Me.C1FlexGridGroupPanel1)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGridGroupPanel1 As C1.Win.C1FlexGrid.C1FlexGridGroupPanel
    Friend WithEvents saveGrid As Button
    Friend WithEvents restore As Button
    Friend WithEvents resetSort As Button
End Class
