Partial Class frmPocketShrink
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents picTalkButton As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picHead As System.Windows.Forms.PictureBox
    Friend WithEvents imglTalk1 As System.Windows.Forms.ImageList
    Friend WithEvents imglTalk2 As System.Windows.Forms.ImageList
    Friend WithEvents imglTalk3 As System.Windows.Forms.ImageList
    Friend WithEvents imglTalk4 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPocketShrink))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.picTalkButton = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picHead = New System.Windows.Forms.PictureBox()
        Me.imglTalk1 = New System.Windows.Forms.ImageList()
        Me.imglTalk2 = New System.Windows.Forms.ImageList()
        Me.imglTalk3 = New System.Windows.Forms.ImageList()
        Me.imglTalk4 = New System.Windows.Forms.ImageList()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(0, 248)
        Me.txtInput.Size = New System.Drawing.Size(209, 22)
        Me.txtInput.Text = ""
        '
        'picTalkButton
        '
        Me.picTalkButton.Image = CType(resources.GetObject("picTalkButton.Image"), System.Drawing.Image)
        Me.picTalkButton.Location = New System.Drawing.Point(208, 248)
        Me.picTalkButton.Size = New System.Drawing.Size(32, 22)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Size = New System.Drawing.Size(240, 87)
        '
        'picHead
        '
        Me.picHead.Image = CType(resources.GetObject("picHead.Image"), System.Drawing.Image)
        Me.picHead.Location = New System.Drawing.Point(78, 77)
        Me.picHead.Size = New System.Drawing.Size(85, 80)
        '
        'imglTalk1
        '
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.imglTalk1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.imglTalk1.ImageSize = New System.Drawing.Size(85, 85)
        '
        'imglTalk2
        '
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.imglTalk2.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.imglTalk2.ImageSize = New System.Drawing.Size(85, 85)
        '
        'imglTalk3
        '
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource22"), System.Drawing.Image))
        Me.imglTalk3.Images.Add(CType(resources.GetObject("resource23"), System.Drawing.Image))
        Me.imglTalk3.ImageSize = New System.Drawing.Size(85, 85)
        '
        'imglTalk4
        '
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource24"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource25"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource26"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource27"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource28"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource29"), System.Drawing.Image))
        Me.imglTalk4.Images.Add(CType(resources.GetObject("resource30"), System.Drawing.Image))
        Me.imglTalk4.ImageSize = New System.Drawing.Size(85, 85)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblOutput)
        Me.Panel1.Location = New System.Drawing.Point(11, 12)
        Me.Panel1.Size = New System.Drawing.Size(214, 56)
        '
        'lblOutput
        '
        Me.lblOutput.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.lblOutput.Size = New System.Drawing.Size(214, 56)
        Me.lblOutput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 191)
        Me.Label1.Size = New System.Drawing.Size(228, 18)
        Me.Label1.Text = "Copyright © 2003 TelviVia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 211)
        Me.Label2.Size = New System.Drawing.Size(228, 18)
        Me.Label2.Text = "www.TelviVia.com"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmPocketShrink
        '
        Me.Controls.Add(Me.picTalkButton)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picHead)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Pocket Shrink"

    End Sub

End Class
