<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.traymenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.close_item = New System.Windows.Forms.ToolStripMenuItem()
        Me.traymenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tray
        '
        Me.tray.ContextMenuStrip = Me.traymenu
        Me.tray.Icon = CType(resources.GetObject("tray.Icon"), System.Drawing.Icon)
        Me.tray.Text = "NotifyIcon1"
        Me.tray.Visible = True
        '
        'traymenu
        '
        Me.traymenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.close_item})
        Me.traymenu.Name = "traymenu"
        Me.traymenu.Size = New System.Drawing.Size(128, 26)
        '
        'close_item
        '
        Me.close_item.Name = "close_item"
        Me.close_item.Size = New System.Drawing.Size(127, 22)
        Me.close_item.Text = "Beenden"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.traymenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tray As System.Windows.Forms.NotifyIcon
    Friend WithEvents traymenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents close_item As System.Windows.Forms.ToolStripMenuItem

End Class
