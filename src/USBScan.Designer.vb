<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USBScan
    Inherits AlteRo.TaskPanelBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USBScan))
        Me.Lbthreats = New System.Windows.Forms.Label
        Me.ButtonScan = New System.Windows.Forms.Button
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonDeletAll = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbthreats
        '
        Me.Lbthreats.AutoSize = True
        Me.Lbthreats.BackColor = System.Drawing.Color.Transparent
        Me.Lbthreats.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Lbthreats.ForeColor = System.Drawing.Color.Blue
        Me.Lbthreats.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lbthreats.Location = New System.Drawing.Point(236, 71)
        Me.Lbthreats.Name = "Lbthreats"
        Me.Lbthreats.Size = New System.Drawing.Size(88, 13)
        Me.Lbthreats.TabIndex = 26
        Me.Lbthreats.Text = "11 threats found"
        '
        'ButtonScan
        '
        Me.ButtonScan.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonScan.Location = New System.Drawing.Point(10, 274)
        Me.ButtonScan.Name = "ButtonScan"
        Me.ButtonScan.Size = New System.Drawing.Size(77, 27)
        Me.ButtonScan.TabIndex = 25
        Me.ButtonScan.Text = "Scan"
        Me.ButtonScan.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonStop.Location = New System.Drawing.Point(103, 274)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(77, 27)
        Me.ButtonStop.TabIndex = 24
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(19, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Scan your USB drives for the presence of threats."
        '
        'ButtonDelete
        '
        Me.ButtonDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonDelete.Location = New System.Drawing.Point(353, 274)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(77, 27)
        Me.ButtonDelete.TabIndex = 20
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "State"
        Me.ColumnHeader2.Width = 80
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(464, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(17, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "USB Scan"
        '
        'ButtonDeletAll
        '
        Me.ButtonDeletAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonDeletAll.Location = New System.Drawing.Point(451, 274)
        Me.ButtonDeletAll.Name = "ButtonDeletAll"
        Me.ButtonDeletAll.Size = New System.Drawing.Size(77, 27)
        Me.ButtonDeletAll.TabIndex = 21
        Me.ButtonDeletAll.Text = "Delet All"
        Me.ButtonDeletAll.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(10, 87)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(518, 181)
        Me.ListView1.TabIndex = 19
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Threat"
        Me.ColumnHeader1.Width = 400
        '
        'USBScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.Lbthreats)
        Me.Controls.Add(Me.ButtonScan)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonDeletAll)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "USBScan"
        Me.Size = New System.Drawing.Size(639, 388)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbthreats As System.Windows.Forms.Label
    Friend WithEvents ButtonScan As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonDeletAll As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
