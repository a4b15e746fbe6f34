Option Strict On
Option Explicit On 

Partial Class frmClient
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents btnCustomLabel As System.Windows.Forms.Button
    Friend WithEvents btnDataTable As System.Windows.Forms.Button
    Friend WithEvents btnArrays As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnPrintWithoutDialog As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnPrintWithDialog As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmClient))
        Me.btnArrays = New System.Windows.Forms.Button()
        Me.btnDataTable = New System.Windows.Forms.Button()
        Me.btnCustomLabel = New System.Windows.Forms.Button()
        Me.btnPrintWithDialog = New System.Windows.Forms.Button()
        Me.btnPrintWithoutDialog = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnArrays
        '
        Me.btnArrays.BackColor = System.Drawing.Color.LightYellow
        Me.btnArrays.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArrays.Location = New System.Drawing.Point(335, 315)
        Me.btnArrays.Name = "btnArrays"
        Me.btnArrays.Size = New System.Drawing.Size(285, 23)
        Me.btnArrays.TabIndex = 0
        Me.btnArrays.Text = "Data: ARRAYS"
        '
        'btnDataTable
        '
        Me.btnDataTable.BackColor = System.Drawing.Color.Aqua
        Me.btnDataTable.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDataTable.Location = New System.Drawing.Point(195, 280)
        Me.btnDataTable.Name = "btnDataTable"
        Me.btnDataTable.Size = New System.Drawing.Size(425, 23)
        Me.btnDataTable.TabIndex = 5
        Me.btnDataTable.Text = "Data: DATATABLE (same DataTable as the DataGrid)"
        '
        'btnCustomLabel
        '
        Me.btnCustomLabel.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.btnCustomLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustomLabel.Location = New System.Drawing.Point(335, 350)
        Me.btnCustomLabel.Name = "btnCustomLabel"
        Me.btnCustomLabel.Size = New System.Drawing.Size(285, 23)
        Me.btnCustomLabel.TabIndex = 6
        Me.btnCustomLabel.Text = "Custom Label with Arrays Data"
        '
        'btnPrintWithDialog
        '
        Me.btnPrintWithDialog.BackColor = System.Drawing.Color.MistyRose
        Me.btnPrintWithDialog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintWithDialog.Location = New System.Drawing.Point(335, 385)
        Me.btnPrintWithDialog.Name = "btnPrintWithDialog"
        Me.btnPrintWithDialog.Size = New System.Drawing.Size(285, 23)
        Me.btnPrintWithDialog.TabIndex = 7
        Me.btnPrintWithDialog.Text = "No Preview - With Print Dialog"
        '
        'btnPrintWithoutDialog
        '
        Me.btnPrintWithoutDialog.BackColor = System.Drawing.Color.PowderBlue
        Me.btnPrintWithoutDialog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintWithoutDialog.Location = New System.Drawing.Point(335, 420)
        Me.btnPrintWithoutDialog.Name = "btnPrintWithoutDialog"
        Me.btnPrintWithoutDialog.Size = New System.Drawing.Size(285, 23)
        Me.btnPrintWithoutDialog.TabIndex = 8
        Me.btnPrintWithoutDialog.Text = "No Preview - No Print Dialog"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Lavender
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.SeaGreen
        Me.DataGrid1.CaptionBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(15, 10)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.PreferredColumnWidth = 125
        Me.DataGrid1.Size = New System.Drawing.Size(670, 255)
        Me.DataGrid1.TabIndex = 9
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Yellow
        Me.btnHelp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.Brown
        Me.btnHelp.Location = New System.Drawing.Point(120, 350)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 45)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "HELP"
        '
        'frmClient
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(697, 451)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnDataTable)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.btnPrintWithoutDialog)
        Me.Controls.Add(Me.btnPrintWithDialog)
        Me.Controls.Add(Me.btnCustomLabel)
        Me.Controls.Add(Me.btnArrays)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " SCML Label Printer .NET Sample Project"
        Me.TransparencyKey = System.Drawing.Color.LightPink
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
