<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.lstCallsign = New System.Windows.Forms.ListBox
        Me.cmdOpenPort = New System.Windows.Forms.Button
        Me.cmdClosePort = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboComPort = New System.Windows.Forms.ComboBox
        Me.lstLongitude = New System.Windows.Forms.ListBox
        Me.lstLatitude = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstDateTime = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.colDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCallsign = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLongitude = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLatitude = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdFillGrid = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 4800
        Me.SerialPort1.ReadTimeout = 1000
        '
        'lstCallsign
        '
        Me.lstCallsign.FormattingEnabled = True
        Me.lstCallsign.Location = New System.Drawing.Point(721, 34)
        Me.lstCallsign.Name = "lstCallsign"
        Me.lstCallsign.Size = New System.Drawing.Size(31, 225)
        Me.lstCallsign.TabIndex = 0
        '
        'cmdOpenPort
        '
        Me.cmdOpenPort.Location = New System.Drawing.Point(79, 278)
        Me.cmdOpenPort.Name = "cmdOpenPort"
        Me.cmdOpenPort.Size = New System.Drawing.Size(71, 22)
        Me.cmdOpenPort.TabIndex = 1
        Me.cmdOpenPort.Text = "Open Port"
        Me.cmdOpenPort.UseVisualStyleBackColor = True
        '
        'cmdClosePort
        '
        Me.cmdClosePort.Location = New System.Drawing.Point(156, 278)
        Me.cmdClosePort.Name = "cmdClosePort"
        Me.cmdClosePort.Size = New System.Drawing.Size(71, 22)
        Me.cmdClosePort.TabIndex = 2
        Me.cmdClosePort.Text = "Close Port"
        Me.cmdClosePort.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(501, 277)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(71, 22)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(598, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "CALLSIGN"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(598, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "LONGITUDE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(598, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "LATITUDE"
        '
        'cboComPort
        '
        Me.cboComPort.FormattingEnabled = True
        Me.cboComPort.Location = New System.Drawing.Point(9, 278)
        Me.cboComPort.Name = "cboComPort"
        Me.cboComPort.Size = New System.Drawing.Size(64, 21)
        Me.cboComPort.TabIndex = 7
        '
        'lstLongitude
        '
        Me.lstLongitude.FormattingEnabled = True
        Me.lstLongitude.Location = New System.Drawing.Point(758, 34)
        Me.lstLongitude.Name = "lstLongitude"
        Me.lstLongitude.Size = New System.Drawing.Size(29, 225)
        Me.lstLongitude.TabIndex = 8
        '
        'lstLatitude
        '
        Me.lstLatitude.FormattingEnabled = True
        Me.lstLatitude.Location = New System.Drawing.Point(793, 34)
        Me.lstLatitude.Name = "lstLatitude"
        Me.lstLatitude.Size = New System.Drawing.Size(28, 225)
        Me.lstLatitude.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(249, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Written By: J. Zendefen VELSANO"
        '
        'lstDateTime
        '
        Me.lstDateTime.FormattingEnabled = True
        Me.lstDateTime.Location = New System.Drawing.Point(688, 34)
        Me.lstDateTime.Name = "lstDateTime"
        Me.lstDateTime.Size = New System.Drawing.Size(27, 225)
        Me.lstDateTime.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(685, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "DATE/TIME"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDateTime, Me.colCallsign, Me.colLongitude, Me.colLatitude})
        Me.DataGridView1.Location = New System.Drawing.Point(9, 11)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(563, 260)
        Me.DataGridView1.TabIndex = 14
        '
        'colDateTime
        '
        Me.colDateTime.HeaderText = "DATE/TIME"
        Me.colDateTime.Name = "colDateTime"
        Me.colDateTime.ReadOnly = True
        Me.colDateTime.Width = 150
        '
        'colCallsign
        '
        Me.colCallsign.HeaderText = "CALLSIGN"
        Me.colCallsign.Name = "colCallsign"
        Me.colCallsign.ReadOnly = True
        Me.colCallsign.Width = 120
        '
        'colLongitude
        '
        Me.colLongitude.HeaderText = "LONGITUDE"
        Me.colLongitude.Name = "colLongitude"
        Me.colLongitude.ReadOnly = True
        Me.colLongitude.Width = 120
        '
        'colLatitude
        '
        Me.colLatitude.HeaderText = "LATITUDE"
        Me.colLatitude.Name = "colLatitude"
        Me.colLatitude.ReadOnly = True
        Me.colLatitude.Width = 120
        '
        'cmdFillGrid
        '
        Me.cmdFillGrid.Location = New System.Drawing.Point(423, 278)
        Me.cmdFillGrid.Name = "cmdFillGrid"
        Me.cmdFillGrid.Size = New System.Drawing.Size(71, 21)
        Me.cmdFillGrid.TabIndex = 15
        Me.cmdFillGrid.Text = "Fill Grid"
        Me.cmdFillGrid.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 311)
        Me.Controls.Add(Me.cmdFillGrid)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lstDateTime)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstLatitude)
        Me.Controls.Add(Me.lstLongitude)
        Me.Controls.Add(Me.cboComPort)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdClosePort)
        Me.Controls.Add(Me.cmdOpenPort)
        Me.Controls.Add(Me.lstCallsign)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 347)
        Me.MinimumSize = New System.Drawing.Size(600, 347)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VX-8GR Logger V1.0"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents lstCallsign As System.Windows.Forms.ListBox
    Friend WithEvents cmdOpenPort As System.Windows.Forms.Button
    Friend WithEvents cmdClosePort As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboComPort As System.Windows.Forms.ComboBox
    Friend WithEvents lstLongitude As System.Windows.Forms.ListBox
    Friend WithEvents lstLatitude As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstDateTime As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdFillGrid As System.Windows.Forms.Button
    Friend WithEvents colDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCallsign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLongitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLatitude As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
