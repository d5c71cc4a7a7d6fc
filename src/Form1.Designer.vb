Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Input As System.Windows.Forms.TextBox
    Friend WithEvents modebutton As System.Windows.Forms.Button
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dname As System.Windows.Forms.TextBox
    Friend WithEvents path As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Input = New System.Windows.Forms.TextBox
        Me.modebutton = New System.Windows.Forms.Button
        Me.path = New System.Windows.Forms.TextBox
        Me.Dname = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(1016, 706)
        Me.WebBrowser.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Input)
        Me.Panel1.Controls.Add(Me.modebutton)
        Me.Panel1.Controls.Add(Me.path)
        Me.Panel1.Controls.Add(Me.Dname)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 664)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 48)
        Me.Panel1.TabIndex = 1
        '
        'Input
        '
        Me.Input.Location = New System.Drawing.Point(520, 8)
        Me.Input.Name = "Input"
        Me.Input.ReadOnly = True
        Me.Input.Size = New System.Drawing.Size(248, 19)
        Me.Input.TabIndex = 10
        Me.Input.Text = ""
        '
        'modebutton
        '
        Me.modebutton.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.modebutton.Location = New System.Drawing.Point(776, 8)
        Me.modebutton.Name = "modebutton"
        Me.modebutton.Size = New System.Drawing.Size(240, 40)
        Me.modebutton.TabIndex = 8
        Me.modebutton.Text = "音声案内モード"
        '
        'path
        '
        Me.path.Location = New System.Drawing.Point(280, 8)
        Me.path.Name = "path"
        Me.path.ReadOnly = True
        Me.path.Size = New System.Drawing.Size(160, 19)
        Me.path.TabIndex = 5
        Me.path.Text = ""
        '
        'Dname
        '
        Me.Dname.Location = New System.Drawing.Point(64, 8)
        Me.Dname.Name = "Dname"
        Me.Dname.ReadOnly = True
        Me.Dname.Size = New System.Drawing.Size(184, 19)
        Me.Dname.TabIndex = 4
        Me.Dname.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(456, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "URL入力"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(248, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "パス"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "データの種類"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(1016, 706)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WebBrowser)
        Me.MaximumSize = New System.Drawing.Size(1026, 742)
        Me.MinimumSize = New System.Drawing.Size(1022, 732)
        Me.Name = "Form1"
        Me.Text = "専用ブラウザV3"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
