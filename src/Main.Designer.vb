<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.btnAbrir = New System.Windows.Forms.Button
        Me.btnImportar = New System.Windows.Forms.Button
        Me.PgsCodeBar = New System.Windows.Forms.ProgressBar
        Me.btnExportar = New System.Windows.Forms.Button
        Me.btnBorraInvt = New System.Windows.Forms.Button
        Me.btnBorraCat = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnAbrir
        '
        Me.btnAbrir.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAbrir.Location = New System.Drawing.Point(20, 12)
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Size = New System.Drawing.Size(200, 30)
        Me.btnAbrir.TabIndex = 0
        Me.btnAbrir.Text = "Abrir Inventario"
        '
        'btnImportar
        '
        Me.btnImportar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnImportar.Location = New System.Drawing.Point(20, 56)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(200, 30)
        Me.btnImportar.TabIndex = 1
        Me.btnImportar.Text = "Importar Catálogo"
        '
        'PgsCodeBar
        '
        Me.PgsCodeBar.Location = New System.Drawing.Point(20, 92)
        Me.PgsCodeBar.Name = "PgsCodeBar"
        Me.PgsCodeBar.Size = New System.Drawing.Size(200, 16)
        '
        'btnExportar
        '
        Me.btnExportar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnExportar.Location = New System.Drawing.Point(20, 122)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(200, 30)
        Me.btnExportar.TabIndex = 2
        Me.btnExportar.Text = "Exportar Inventario"
        '
        'btnBorraInvt
        '
        Me.btnBorraInvt.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnBorraInvt.Location = New System.Drawing.Point(20, 166)
        Me.btnBorraInvt.Name = "btnBorraInvt"
        Me.btnBorraInvt.Size = New System.Drawing.Size(200, 30)
        Me.btnBorraInvt.TabIndex = 3
        Me.btnBorraInvt.Text = "Borrar Inventario"
        '
        'btnBorraCat
        '
        Me.btnBorraCat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnBorraCat.Location = New System.Drawing.Point(20, 210)
        Me.btnBorraCat.Name = "btnBorraCat"
        Me.btnBorraCat.Size = New System.Drawing.Size(200, 30)
        Me.btnBorraCat.TabIndex = 4
        Me.btnBorraCat.Text = "Borrar Catálogo"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(240, 290)
        Me.Controls.Add(Me.btnBorraCat)
        Me.Controls.Add(Me.btnBorraInvt)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.PgsCodeBar)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnAbrir)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "Inventarios"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAbrir As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents PgsCodeBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents btnBorraInvt As System.Windows.Forms.Button
    Friend WithEvents btnBorraCat As System.Windows.Forms.Button
End Class
