<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XlsDataImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.appList = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.formList = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tableList = New System.Windows.Forms.ComboBox
        Me.uplodbutton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Application   :"
        '
        'appList
        '
        Me.appList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.appList.FormattingEnabled = True
        Me.appList.Sorted = True
        Me.appList.Location = New System.Drawing.Point(100, 12)
        Me.appList.Name = "appList"
        Me.appList.Size = New System.Drawing.Size(200, 21)
        Me.appList.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Form              :"
        '
        'formList
        '
        Me.formList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.formList.FormattingEnabled = True
        Me.formList.Sorted = True
        Me.formList.Location = New System.Drawing.Point(100, 45)
        Me.formList.Name = "formList"
        Me.formList.Size = New System.Drawing.Size(200, 21)
        Me.formList.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Table             :"
        '
        'tableList
        '
        Me.tableList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tableList.FormattingEnabled = True
        Me.tableList.Location = New System.Drawing.Point(100, 78)
        Me.tableList.Name = "tableList"
        Me.tableList.Size = New System.Drawing.Size(200, 21)
        Me.tableList.TabIndex = 5
        '
        'uplodbutton
        '
        Me.uplodbutton.Location = New System.Drawing.Point(100, 116)
        Me.uplodbutton.Name = "uplodbutton"
        Me.uplodbutton.Size = New System.Drawing.Size(200, 23)
        Me.uplodbutton.TabIndex = 6
        Me.uplodbutton.Text = "Upload to Evdeza Creator"
        Me.uplodbutton.UseVisualStyleBackColor = True
        '
        'XlsDataImport
        '
        Me.AcceptButton = Me.uplodbutton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(314, 155)
        Me.Controls.Add(Me.uplodbutton)
        Me.Controls.Add(Me.tableList)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.formList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.appList)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XlsDataImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Data to Existing Application"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents appList As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents formList As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tableList As System.Windows.Forms.ComboBox
    Friend WithEvents uplodbutton As System.Windows.Forms.Button
End Class
