Partial Class ExtendedPrintPreviewDialog

    'overrides dispose so it can clean up the component list
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PrinterDialog As System.Windows.Forms.PrintDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents PgsupDlg1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ExtendedPrintPreviewDialog))
        Me.PrinterDialog = New System.Windows.Forms.PrintDialog
        Me.PgsupDlg1 = New System.Windows.Forms.PageSetupDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(36, 36)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        '
        'ExtendedPrintPreviewDialog
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Name = "ExtendedPrintPreviewDialog"

    End Sub
End Class
