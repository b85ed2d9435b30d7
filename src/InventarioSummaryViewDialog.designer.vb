<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventarioSummaryViewDialog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InventarioSummaryViewDialog))
        Me.InventarioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CodigoLabel = New System.Windows.Forms.Label
        Me.UbicacionLabel = New System.Windows.Forms.Label
        Me.CantidadLabel = New System.Windows.Forms.Label
        Me.CodigoLabel1 = New System.Windows.Forms.Label
        Me.UbicacionLabel1 = New System.Windows.Forms.Label
        Me.CantidadLabel1 = New System.Windows.Forms.Label
        Me.topBorderPanel = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'InventarioBindingSource
        '
        Me.InventarioBindingSource.DataMember = "Inventario"
        Me.InventarioBindingSource.DataSource = GetType(InventDataSet1)
        '
        'CodigoLabel
        '
        Me.CodigoLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.InventarioBindingSource, "Codigo", True))
        Me.CodigoLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CodigoLabel.Location = New System.Drawing.Point(13, 52)
        Me.CodigoLabel.Name = "CodigoLabel"
        Me.CodigoLabel.Size = New System.Drawing.Size(62, 21)
        Me.CodigoLabel.Text = "Codigo:"
        '
        'UbicacionLabel
        '
        Me.UbicacionLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.InventarioBindingSource, "Ubicacion", True))
        Me.UbicacionLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.UbicacionLabel.Location = New System.Drawing.Point(13, 100)
        Me.UbicacionLabel.Name = "UbicacionLabel"
        Me.UbicacionLabel.Size = New System.Drawing.Size(78, 21)
        Me.UbicacionLabel.Text = "Ubicacion:"
        '
        'CantidadLabel
        '
        Me.CantidadLabel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.InventarioBindingSource, "Cantidad", True))
        Me.CantidadLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CantidadLabel.Location = New System.Drawing.Point(13, 148)
        Me.CantidadLabel.Name = "CantidadLabel"
        Me.CantidadLabel.Size = New System.Drawing.Size(75, 21)
        Me.CantidadLabel.Text = "Cantidad:"
        '
        'CodigoLabel1
        '
        Me.CodigoLabel1.Location = New System.Drawing.Point(13, 69)
        Me.CodigoLabel1.Name = "CodigoLabel1"
        Me.CodigoLabel1.Size = New System.Drawing.Size(215, 20)
        '
        'UbicacionLabel1
        '
        Me.UbicacionLabel1.Location = New System.Drawing.Point(13, 117)
        Me.UbicacionLabel1.Name = "UbicacionLabel1"
        Me.UbicacionLabel1.Size = New System.Drawing.Size(100, 20)
        '
        'CantidadLabel1
        '
        Me.CantidadLabel1.Location = New System.Drawing.Point(13, 165)
        Me.CantidadLabel1.Name = "CantidadLabel1"
        Me.CantidadLabel1.Size = New System.Drawing.Size(100, 20)
        '
        'topBorderPanel
        '
        Me.topBorderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topBorderPanel.Location = New System.Drawing.Point(0, 0)
        Me.topBorderPanel.Name = "topBorderPanel"
        Me.topBorderPanel.Size = New System.Drawing.Size(240, 2)
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(163, 238)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 31)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Regresa"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(15, 238)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 31)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Editar"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(91, 238)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 31)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Borra"
        '
        'InventarioSummaryViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(240, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CantidadLabel1)
        Me.Controls.Add(Me.CantidadLabel)
        Me.Controls.Add(Me.UbicacionLabel1)
        Me.Controls.Add(Me.UbicacionLabel)
        Me.Controls.Add(Me.CodigoLabel1)
        Me.Controls.Add(Me.CodigoLabel)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "InventarioSummaryViewDialog"
        Me.Text = "Inventario Revision"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InventarioBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CodigoLabel1 As System.Windows.Forms.Label
    Friend WithEvents UbicacionLabel1 As System.Windows.Forms.Label
    Friend WithEvents CantidadLabel1 As System.Windows.Forms.Label
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents CodigoLabel As System.Windows.Forms.Label
    Friend WithEvents UbicacionLabel As System.Windows.Forms.Label
    Friend WithEvents CantidadLabel As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
