<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AreaTrabajo1 = New Lobosoft.AreaTrabajo.AreaTrabajo()
        Me.SuspendLayout()
        '
        'AreaTrabajo1
        '
        Me.AreaTrabajo1.AutoScroll = True
        Me.AreaTrabajo1.AutoScrollMinSize = New System.Drawing.Size(794, 1162)
        Me.AreaTrabajo1.BackColor = System.Drawing.SystemColors.Window
        Me.AreaTrabajo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AreaTrabajo1.Location = New System.Drawing.Point(0, 0)
        Me.AreaTrabajo1.MarginColor = System.Drawing.Color.Black
        Me.AreaTrabajo1.MarginLineWidth = 1
        Me.AreaTrabajo1.Name = "AreaTrabajo1"
        Me.AreaTrabajo1.NonPrintingAreaColor = System.Drawing.Color.Gray
        Me.AreaTrabajo1.SelectedObject = Nothing
        Me.AreaTrabajo1.Size = New System.Drawing.Size(528, 454)
        Me.AreaTrabajo1.SurfaceBounds = New System.Drawing.Rectangle(0, 0, 827, 1169)
        Me.AreaTrabajo1.SurfaceMargins = New System.Drawing.Rectangle(39, 20, 749, 1129)
        Me.AreaTrabajo1.TabIndex = 0
        Me.AreaTrabajo1.Zoom = 1.0!
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 454)
        Me.Controls.Add(Me.AreaTrabajo1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AreaTrabajo1 As Lobosoft.AreaTrabajo.AreaTrabajo

End Class
