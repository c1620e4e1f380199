<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class List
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
        Me.lvPoints = New System.Windows.Forms.ListView()
        Me.chPoint = New System.Windows.Forms.ColumnHeader()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chLat = New System.Windows.Forms.ColumnHeader()
        Me.chLng = New System.Windows.Forms.ColumnHeader()
        Me.chAddr = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvPoints
        '
        Me.lvPoints.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPoint, Me.chName, Me.chLat, Me.chLng, Me.chAddr})
        Me.lvPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPoints.FullRowSelect = True
        Me.lvPoints.GridLines = True
        Me.lvPoints.Name = "lvPoints"
        Me.lvPoints.TabIndex = 0
        Me.lvPoints.View = System.Windows.Forms.View.Details
        '
        'chPoint
        '
        Me.chPoint.Text = "Point"
        Me.chPoint.Width = 90
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 130
        '
        'chLat
        '
        Me.chLat.Text = "Latitude"
        Me.chLat.Width = 80
        '
        'chLng
        '
        Me.chLng.Text = "Longitude"
        Me.chLng.Width = 80
        '
        'chAddr
        '
        Me.chAddr.Text = "Address"
        Me.chAddr.Width = 350
        '
        'List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 240)
        Me.Controls.Add(Me.lvPoints)
        Me.Name = "List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "List of Points"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvPoints As System.Windows.Forms.ListView
    Friend WithEvents chPoint As System.Windows.Forms.ColumnHeader
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLat As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLng As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAddr As System.Windows.Forms.ColumnHeader
End Class
