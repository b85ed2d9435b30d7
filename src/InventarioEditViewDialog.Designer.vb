<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventarioEditViewDialog
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InventarioEditViewDialog))
        Me.CodigoLabel = New System.Windows.Forms.Label
        Me.UbicacionLabel = New System.Windows.Forms.Label
        Me.CantidadLabel = New System.Windows.Forms.Label
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.InventarioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CodigoTextBox = New System.Windows.Forms.TextBox
        Me.UbicacionTextBox = New System.Windows.Forms.TextBox
        Me.CantidadTextBox = New System.Windows.Forms.TextBox
        Me.topBorderPanel = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CodigoLabel
        '
        Me.CodigoLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CodigoLabel.Location = New System.Drawing.Point(13, 52)
        Me.CodigoLabel.Name = "CodigoLabel"
        Me.CodigoLabel.Size = New System.Drawing.Size(62, 21)
        Me.CodigoLabel.Text = "Codigo:"
        '
        'UbicacionLabel
        '
        Me.UbicacionLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.UbicacionLabel.Location = New System.Drawing.Point(13, 100)
        Me.UbicacionLabel.Name = "UbicacionLabel"
        Me.UbicacionLabel.Size = New System.Drawing.Size(78, 21)
        Me.UbicacionLabel.Text = "Ubicacion:"
        '
        'CantidadLabel
        '
        Me.CantidadLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CantidadLabel.Location = New System.Drawing.Point(13, 148)
        Me.CantidadLabel.Name = "CantidadLabel"
        Me.CantidadLabel.Size = New System.Drawing.Size(75, 21)
        Me.CantidadLabel.Text = "Cantidad:"
        '
        'InventarioBindingSource
        '
        Me.InventarioBindingSource.DataMember = "Inventario"
        Me.InventarioBindingSource.DataSource = GetType(Inventarios.InventDataSet1)
        '
        'CodigoTextBox
        '
        Me.CodigoTextBox.Enabled = False
        Me.CodigoTextBox.Location = New System.Drawing.Point(13, 69)
        Me.CodigoTextBox.Name = "CodigoTextBox"
        Me.CodigoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.CodigoTextBox.TabIndex = 1
        '
        'UbicacionTextBox
        '
        Me.UbicacionTextBox.Enabled = False
        Me.UbicacionTextBox.Location = New System.Drawing.Point(13, 117)
        Me.UbicacionTextBox.Name = "UbicacionTextBox"
        Me.UbicacionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.UbicacionTextBox.TabIndex = 3
        '
        'CantidadTextBox
        '
        Me.CantidadTextBox.Location = New System.Drawing.Point(13, 165)
        Me.CantidadTextBox.Name = "CantidadTextBox"
        Me.CantidadTextBox.Size = New System.Drawing.Size(100, 23)
        Me.CantidadTextBox.TabIndex = 5
        '
        'topBorderPanel
        '
        Me.topBorderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topBorderPanel.Location = New System.Drawing.Point(0, 0)
        Me.topBorderPanel.Name = "topBorderPanel"
        Me.topBorderPanel.Size = New System.Drawing.Size(240, 2)
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(26, 238)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 31)
        Me.Button2.TabIndex = 48
        Me.Button2.Text = "Guardar"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(139, 238)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 31)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Cancelar"
        '
        'InventarioEditViewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(240, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CantidadTextBox)
        Me.Controls.Add(Me.CantidadLabel)
        Me.Controls.Add(Me.UbicacionTextBox)
        Me.Controls.Add(Me.UbicacionLabel)
        Me.Controls.Add(Me.CodigoTextBox)
        Me.Controls.Add(Me.CodigoLabel)
        Me.Controls.Add(Me.topBorderPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "InventarioEditViewDialog"
        Me.Text = "Edita Inventario"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InventarioBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CodigoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UbicacionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CantidadTextBox As System.Windows.Forms.TextBox
    Friend WithEvents topBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents CodigoLabel As System.Windows.Forms.Label
    Friend WithEvents UbicacionLabel As System.Windows.Forms.Label
    Friend WithEvents CantidadLabel As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
