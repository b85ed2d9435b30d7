<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RackPage2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RackPage2))
        Me.UbicaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.InventDataSet1 = New Inventarios.InventDataSet1
        Me.btnEndInvt = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnRack = New System.Windows.Forms.Button
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblTotalInvt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDesc = New System.Windows.Forms.Label
        Me.UbicaTableAdapter = New Inventarios.InventDataSet1TableAdapters.UbicaTableAdapter
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.InventarioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.InventarioTableAdapter = New Inventarios.InventDataSet1TableAdapters.InventarioTableAdapter
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.SuspendLayout()
        '
        'UbicaBindingSource
        '
        Me.UbicaBindingSource.DataMember = "Ubica"
        Me.UbicaBindingSource.DataSource = Me.InventDataSet1
        '
        'InventDataSet1
        '
        Me.InventDataSet1.DataSetName = "InventDataSet1"
        Me.InventDataSet1.Prefix = ""
        Me.InventDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnEndInvt
        '
        Me.btnEndInvt.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnEndInvt.Location = New System.Drawing.Point(94, 237)
        Me.btnEndInvt.Name = "btnEndInvt"
        Me.btnEndInvt.Size = New System.Drawing.Size(143, 28)
        Me.btnEndInvt.TabIndex = 9
        Me.btnEndInvt.Text = "Terminar Inventario"
        '
        'btnSelect
        '
        Me.btnSelect.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSelect.Location = New System.Drawing.Point(3, 202)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(85, 29)
        Me.btnSelect.TabIndex = 10
        Me.btnSelect.Text = "Seleccionar"
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDelete.Location = New System.Drawing.Point(3, 237)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(85, 28)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "Eliminar"
        Me.btnDelete.Visible = False
        '
        'btnRack
        '
        Me.btnRack.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRack.Location = New System.Drawing.Point(94, 202)
        Me.btnRack.Name = "btnRack"
        Me.btnRack.Size = New System.Drawing.Size(143, 29)
        Me.btnRack.TabIndex = 13
        Me.btnRack.Text = "Nueva Ubicación"
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.Location = New System.Drawing.Point(3, 178)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(112, 20)
        Me.lblTotal.Text = "Total Inventario:"
        '
        'lblTotalInvt
        '
        Me.lblTotalInvt.Location = New System.Drawing.Point(124, 180)
        Me.lblTotalInvt.Name = "lblTotalInvt"
        Me.lblTotalInvt.Size = New System.Drawing.Size(91, 20)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 20)
        Me.Label1.Text = "Inventario: "
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(80, 10)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(100, 20)
        '
        'UbicaTableAdapter
        '
        Me.UbicaTableAdapter.ClearBeforeFill = True
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.DataSource = Me.UbicaBindingSource
        Me.DataGrid1.Location = New System.Drawing.Point(5, 33)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(231, 142)
        Me.DataGrid1.TabIndex = 14
        Me.DataGrid1.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn1)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn2)
        Me.DataGridTableStyle1.MappingName = "Ubica"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Ubicación"
        Me.DataGridTextBoxColumn1.MappingName = "Ubicacion"
        Me.DataGridTextBoxColumn1.Width = 60
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridTextBoxColumn2.MappingName = "Cantidad"
        Me.DataGridTextBoxColumn2.Width = 120
        '
        'InventarioBindingSource
        '
        Me.InventarioBindingSource.DataMember = "Inventario"
        Me.InventarioBindingSource.DataSource = Me.InventDataSet1
        '
        'InventarioTableAdapter
        '
        Me.InventarioTableAdapter.ClearBeforeFill = True
        '
        'RackPage2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(240, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTotalInvt)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnRack)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnEndInvt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RackPage2"
        Me.Text = "Ubicaciones"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents btnEndInvt As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnRack As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalInvt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents UbicaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UbicaTableAdapter As Inventarios.InventDataSet1TableAdapters.UbicaTableAdapter
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents InventDataSet1 As Inventarios.InventDataSet1
    Friend WithEvents InventarioBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents InventarioTableAdapter As Inventarios.InventDataSet1TableAdapters.InventarioTableAdapter
End Class
