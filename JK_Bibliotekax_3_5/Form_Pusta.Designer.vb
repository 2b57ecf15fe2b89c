<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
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
        Me.JK_Status_Bar = New System.Windows.Forms.StatusStrip()
        Me.TSB_Opcje = New System.Windows.Forms.ToolStripButton()
        Me.TSL_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me._Form_Opcje = New System.Windows.Forms.Panel()
        Me.DGV_Opcje = New System.Windows.Forms.DataGridView()
        Me.Parametr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JK_Status_Bar.SuspendLayout()
        Me._Form_Opcje.SuspendLayout()
        CType(Me.DGV_Opcje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JK_Status_Bar
        '
        Me.JK_Status_Bar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Opcje, Me.TSL_Status})
        Me.JK_Status_Bar.Location = New System.Drawing.Point(0, 240)
        Me.JK_Status_Bar.Name = "JK_Status_Bar"
        Me.JK_Status_Bar.Size = New System.Drawing.Size(484, 22)
        Me.JK_Status_Bar.TabIndex = 0
        Me.JK_Status_Bar.Visible = False
        '
        'TSB_Opcje
        '
        Me.TSB_Opcje.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSB_Opcje.Name = "TSB_Opcje"
        Me.TSB_Opcje.Size = New System.Drawing.Size(44, 20)
        Me.TSB_Opcje.Text = "Opcje"
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Size = New System.Drawing.Size(0, 17)
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Form_Opcje.Controls.Add(Me.DGV_Opcje)
        Me._Form_Opcje.Location = New System.Drawing.Point(12, 12)
        Me._Form_Opcje.Name = "_Form_Opcje"
        Me._Form_Opcje.Size = New System.Drawing.Size(450, 200)
        Me._Form_Opcje.TabIndex = 1
        Me._Form_Opcje.Visible = False
        '
        'DGV_Opcje
        '
        Me.DGV_Opcje.AllowUserToAddRows = False
        Me.DGV_Opcje.AllowUserToDeleteRows = False
        Me.DGV_Opcje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Parametr, Me.Wartosc})
        Me.DGV_Opcje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_Opcje.Name = "DGV_Opcje"
        Me.DGV_Opcje.RowHeadersVisible = False
        Me.DGV_Opcje.TabIndex = 0
        '
        'Parametr
        '
        Me.Parametr.HeaderText = "Parametr"
        Me.Parametr.Name = "Parametr"
        Me.Parametr.ReadOnly = True
        Me.Parametr.Width = 300
        '
        'Wartosc
        '
        Me.Wartosc.HeaderText = "Wartość"
        Me.Wartosc.Name = "Wartosc"
        Me.Wartosc.Width = 140
        '
        'Form_Pusta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 262)
        Me.Controls.Add(Me._Form_Opcje)
        Me.Controls.Add(Me.JK_Status_Bar)
        Me.Name = "Form_Pusta"
        Me.Text = "Form_Pusta"
        Me.JK_Status_Bar.ResumeLayout(False)
        Me.JK_Status_Bar.PerformLayout()
        Me._Form_Opcje.ResumeLayout(False)
        CType(Me.DGV_Opcje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents JK_Status_Bar As System.Windows.Forms.StatusStrip
    Public WithEvents TSB_Opcje As System.Windows.Forms.ToolStripButton
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _Form_Opcje As System.Windows.Forms.Panel
    Public WithEvents DGV_Opcje As System.Windows.Forms.DataGridView
    Friend WithEvents Parametr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
