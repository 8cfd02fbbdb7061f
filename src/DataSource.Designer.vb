<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataSource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataSource))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.dsnamelabel = New System.Windows.Forms.Label()
        Me.usrnamelabel = New System.Windows.Forms.Label()
        Me.userID = New System.Windows.Forms.TextBox()
        Me.password = New System.Windows.Forms.TextBox()
        Me.passLabel = New System.Windows.Forms.Label()
        Me.dsdetailsBox = New System.Windows.Forms.GroupBox()
        Me.createDSNButton = New System.Windows.Forms.Button()
        Me.dsName = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.dsdetailsBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(212, 197)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'dsnamelabel
        '
        Me.dsnamelabel.AutoSize = True
        Me.dsnamelabel.Location = New System.Drawing.Point(15, 30)
        Me.dsnamelabel.Name = "dsnamelabel"
        Me.dsnamelabel.Size = New System.Drawing.Size(76, 13)
        Me.dsnamelabel.TabIndex = 1
        Me.dsnamelabel.Text = "User DSN     : "
        '
        'usrnamelabel
        '
        Me.usrnamelabel.AutoSize = True
        Me.usrnamelabel.Location = New System.Drawing.Point(15, 70)
        Me.usrnamelabel.Name = "usrnamelabel"
        Me.usrnamelabel.Size = New System.Drawing.Size(73, 13)
        Me.usrnamelabel.TabIndex = 2
        Me.usrnamelabel.Text = "User ID         :"
        '
        'userID
        '
        Me.userID.Location = New System.Drawing.Point(98, 67)
        Me.userID.Name = "userID"
        Me.userID.Size = New System.Drawing.Size(194, 20)
        Me.userID.TabIndex = 5
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(98, 107)
        Me.password.Name = "password"
        Me.password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.password.Size = New System.Drawing.Size(194, 20)
        Me.password.TabIndex = 6
        '
        'passLabel
        '
        Me.passLabel.AutoSize = True
        Me.passLabel.Location = New System.Drawing.Point(14, 110)
        Me.passLabel.Name = "passLabel"
        Me.passLabel.Size = New System.Drawing.Size(74, 13)
        Me.passLabel.TabIndex = 7
        Me.passLabel.Text = "Password      :"
        '
        'dsdetailsBox
        '
        Me.dsdetailsBox.Controls.Add(Me.createDSNButton)
        Me.dsdetailsBox.Controls.Add(Me.dsName)
        Me.dsdetailsBox.Controls.Add(Me.passLabel)
        Me.dsdetailsBox.Controls.Add(Me.password)
        Me.dsdetailsBox.Controls.Add(Me.usrnamelabel)
        Me.dsdetailsBox.Controls.Add(Me.userID)
        Me.dsdetailsBox.Controls.Add(Me.dsnamelabel)
        Me.dsdetailsBox.Location = New System.Drawing.Point(28, 25)
        Me.dsdetailsBox.Name = "dsdetailsBox"
        Me.dsdetailsBox.Size = New System.Drawing.Size(316, 148)
        Me.dsdetailsBox.TabIndex = 8
        Me.dsdetailsBox.TabStop = False
        Me.dsdetailsBox.Text = "DataSource Details"
        '
        'createDSNButton
        '
        Me.createDSNButton.Location = New System.Drawing.Point(234, 25)
        Me.createDSNButton.Name = "createDSNButton"
        Me.createDSNButton.Size = New System.Drawing.Size(58, 22)
        Me.createDSNButton.TabIndex = 9
        Me.createDSNButton.Text = "Create"
        Me.createDSNButton.UseVisualStyleBackColor = True
        '
        'dsName
        '
        Me.dsName.FormattingEnabled = True
        Me.dsName.Location = New System.Drawing.Point(97, 27)
        Me.dsName.Name = "dsName"
        Me.dsName.Size = New System.Drawing.Size(130, 21)
        Me.dsName.TabIndex = 8
        '
        'DataSource
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(370, 247)
        Me.Controls.Add(Me.dsdetailsBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataSource"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FileMaker DataSource Details"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.dsdetailsBox.ResumeLayout(False)
        Me.dsdetailsBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents dsnamelabel As System.Windows.Forms.Label
    Friend WithEvents usrnamelabel As System.Windows.Forms.Label
    Friend WithEvents userID As System.Windows.Forms.TextBox
    Friend WithEvents password As System.Windows.Forms.TextBox
    Friend WithEvents passLabel As System.Windows.Forms.Label
    Friend WithEvents dsdetailsBox As System.Windows.Forms.GroupBox
    Friend WithEvents dsName As System.Windows.Forms.ComboBox
    Friend WithEvents createDSNButton As System.Windows.Forms.Button
End Class
