''' <summary>
''' Demo-mode notice that PrintLabels shows modally before every layout and print while the
''' library runs in demo mode. It only informs; closing it lets the print go on.
''' </summary>
Friend Class frmPubNET
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDemo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblDemo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        '
        'lblDemo
        '
        Me.lblDemo.Location = New System.Drawing.Point(12, 12)
        Me.lblDemo.Size = New System.Drawing.Size(336, 40)
        Me.lblDemo.Text = "This copy of the label printing library runs in demo mode."
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(143, 60)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        '
        'frmPubNET
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(360, 95)
        Me.Controls.Add(Me.lblDemo)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPubNET"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Demo mode"
    End Sub

End Class
