<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutForm
    Inherits BaseForm
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents TableLayoutPanel As TableLayoutPanelCustom
    Friend WithEvents TextBoxDescription As TextBoxCustom
    Friend WithEvents LabelCopyright As LabelCustom

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel = New TableLayoutPanelCustom()
        Me.TextBoxDescription = New TextBoxCustom()
        Me.LabelCopyright = New LabelCustom()
        Me.SupportLabel = New LabelCustom()
        Me.ComponentsTextBox = New TextBoxCustom()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.VersionLabel = New LabelCustom()
        Me.LabelProductName = New LabelCustomLarge()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel, "TableLayoutPanel")
        Me.TableLayoutPanel.Controls.Add(Me.TextBoxDescription, 0, 5)
        Me.TableLayoutPanel.Controls.Add(Me.LabelCopyright, 0, 3)
        Me.TableLayoutPanel.Controls.Add(Me.SupportLabel, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.ComponentsTextBox, 0, 6)
        Me.TableLayoutPanel.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.PictureBox2, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.VersionLabel, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.LabelProductName, 1, 1)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel.SetColumnSpan(Me.TextBoxDescription, 2)
        resources.ApplyResources(Me.TextBoxDescription, "TextBoxDescription")
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.TabStop = False
        '
        'LabelCopyright
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelCopyright, 2)
        resources.ApplyResources(Me.LabelCopyright, "LabelCopyright")
        Me.LabelCopyright.Name = "LabelCopyright"
        '
        'SupportLabel
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.SupportLabel, 2)
        resources.ApplyResources(Me.SupportLabel, "SupportLabel")
        Me.SupportLabel.Name = "SupportLabel"
        '
        'ComponentsTextBox
        '
        Me.ComponentsTextBox.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel.SetColumnSpan(Me.ComponentsTextBox, 2)
        resources.ApplyResources(Me.ComponentsTextBox, "ComponentsTextBox")
        Me.ComponentsTextBox.Name = "ComponentsTextBox"
        Me.ComponentsTextBox.ReadOnly = True
        Me.ComponentsTextBox.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.Resources.dalreVex_250x85
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Image = My.Resources.Resources.Icon_64x64
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'VersionLabel
        '
        resources.ApplyResources(Me.VersionLabel, "VersionLabel")
        Me.TableLayoutPanel.SetColumnSpan(Me.VersionLabel, 2)
        Me.VersionLabel.Name = "VersionLabel"
        '
        'LabelProductName
        '
        resources.ApplyResources(Me.LabelProductName, "LabelProductName")
        Me.LabelProductName.Name = "LabelProductName"
        '
        'AboutForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents SupportLabel As LabelCustom
    Friend WithEvents ComponentsTextBox As TextBoxCustom
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents VersionLabel As LabelCustom
    Friend WithEvents LabelProductName As LabelCustomLarge
End Class
