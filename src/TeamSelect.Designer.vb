<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TeamSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TeamSelect))
        Me.Orioles = New System.Windows.Forms.Label
        Me.RedSox = New System.Windows.Forms.Label
        Me.Yankees = New System.Windows.Forms.Label
        Me.Rays = New System.Windows.Forms.Label
        Me.Jays = New System.Windows.Forms.Label
        Me.WhiteSox = New System.Windows.Forms.Label
        Me.Indians = New System.Windows.Forms.Label
        Me.Tigers = New System.Windows.Forms.Label
        Me.Royals = New System.Windows.Forms.Label
        Me.Twins = New System.Windows.Forms.Label
        Me.Angels = New System.Windows.Forms.Label
        Me.Athletics = New System.Windows.Forms.Label
        Me.Mariners = New System.Windows.Forms.Label
        Me.Rangers = New System.Windows.Forms.Label
        Me.Braves = New System.Windows.Forms.Label
        Me.Nationals = New System.Windows.Forms.Label
        Me.Mets = New System.Windows.Forms.Label
        Me.Phillies = New System.Windows.Forms.Label
        Me.Marlins = New System.Windows.Forms.Label
        Me.Brewers = New System.Windows.Forms.Label
        Me.Cubs = New System.Windows.Forms.Label
        Me.Reds = New System.Windows.Forms.Label
        Me.Astros = New System.Windows.Forms.Label
        Me.Pirates = New System.Windows.Forms.Label
        Me.Cardinals = New System.Windows.Forms.Label
        Me.Dodgers = New System.Windows.Forms.Label
        Me.Padres = New System.Windows.Forms.Label
        Me.Giants = New System.Windows.Forms.Label
        Me.Rockies = New System.Windows.Forms.Label
        Me.Diamondbacks = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Orioles
        '
        Me.Orioles.Image = CType(resources.GetObject("Orioles.Image"), System.Drawing.Image)
        Me.Orioles.Location = New System.Drawing.Point(5, 5)
        Me.Orioles.Name = "Orioles"
        Me.Orioles.Size = New System.Drawing.Size(50, 50)
        Me.Orioles.TabIndex = 0
        Me.Orioles.Text = "      "
        '
        'RedSox
        '
        Me.RedSox.Image = CType(resources.GetObject("RedSox.Image"), System.Drawing.Image)
        Me.RedSox.Location = New System.Drawing.Point(61, 5)
        Me.RedSox.Name = "RedSox"
        Me.RedSox.Size = New System.Drawing.Size(50, 50)
        Me.RedSox.TabIndex = 1
        Me.RedSox.Text = "      "
        '
        'Yankees
        '
        Me.Yankees.Image = CType(resources.GetObject("Yankees.Image"), System.Drawing.Image)
        Me.Yankees.Location = New System.Drawing.Point(117, 5)
        Me.Yankees.Name = "Yankees"
        Me.Yankees.Size = New System.Drawing.Size(50, 50)
        Me.Yankees.TabIndex = 2
        Me.Yankees.Text = "      "
        '
        'Rays
        '
        Me.Rays.Image = CType(resources.GetObject("Rays.Image"), System.Drawing.Image)
        Me.Rays.Location = New System.Drawing.Point(173, 5)
        Me.Rays.Name = "Rays"
        Me.Rays.Size = New System.Drawing.Size(50, 50)
        Me.Rays.TabIndex = 3
        Me.Rays.Text = "      "
        '
        'Jays
        '
        Me.Jays.Image = CType(resources.GetObject("Jays.Image"), System.Drawing.Image)
        Me.Jays.Location = New System.Drawing.Point(229, 5)
        Me.Jays.Name = "Jays"
        Me.Jays.Size = New System.Drawing.Size(50, 50)
        Me.Jays.TabIndex = 4
        Me.Jays.Text = "      "
        '
        'WhiteSox
        '
        Me.WhiteSox.Image = CType(resources.GetObject("WhiteSox.Image"), System.Drawing.Image)
        Me.WhiteSox.Location = New System.Drawing.Point(285, 5)
        Me.WhiteSox.Name = "WhiteSox"
        Me.WhiteSox.Size = New System.Drawing.Size(50, 50)
        Me.WhiteSox.TabIndex = 5
        Me.WhiteSox.Text = "      "
        '
        'Indians
        '
        Me.Indians.Image = CType(resources.GetObject("Indians.Image"), System.Drawing.Image)
        Me.Indians.Location = New System.Drawing.Point(5, 60)
        Me.Indians.Name = "Indians"
        Me.Indians.Size = New System.Drawing.Size(50, 50)
        Me.Indians.TabIndex = 6
        Me.Indians.Text = "      "
        '
        'Tigers
        '
        Me.Tigers.Image = CType(resources.GetObject("Tigers.Image"), System.Drawing.Image)
        Me.Tigers.Location = New System.Drawing.Point(61, 60)
        Me.Tigers.Name = "Tigers"
        Me.Tigers.Size = New System.Drawing.Size(50, 50)
        Me.Tigers.TabIndex = 7
        Me.Tigers.Text = "      "
        '
        'Royals
        '
        Me.Royals.Image = CType(resources.GetObject("Royals.Image"), System.Drawing.Image)
        Me.Royals.Location = New System.Drawing.Point(117, 60)
        Me.Royals.Name = "Royals"
        Me.Royals.Size = New System.Drawing.Size(50, 50)
        Me.Royals.TabIndex = 8
        Me.Royals.Text = "      "
        '
        'Twins
        '
        Me.Twins.Image = CType(resources.GetObject("Twins.Image"), System.Drawing.Image)
        Me.Twins.Location = New System.Drawing.Point(173, 60)
        Me.Twins.Name = "Twins"
        Me.Twins.Size = New System.Drawing.Size(50, 50)
        Me.Twins.TabIndex = 9
        Me.Twins.Text = "      "
        '
        'Angels
        '
        Me.Angels.Image = CType(resources.GetObject("Angels.Image"), System.Drawing.Image)
        Me.Angels.Location = New System.Drawing.Point(229, 60)
        Me.Angels.Name = "Angels"
        Me.Angels.Size = New System.Drawing.Size(50, 50)
        Me.Angels.TabIndex = 10
        Me.Angels.Text = "      "
        '
        'Athletics
        '
        Me.Athletics.Image = CType(resources.GetObject("Athletics.Image"), System.Drawing.Image)
        Me.Athletics.Location = New System.Drawing.Point(285, 60)
        Me.Athletics.Name = "Athletics"
        Me.Athletics.Size = New System.Drawing.Size(50, 50)
        Me.Athletics.TabIndex = 11
        Me.Athletics.Text = "      "
        '
        'Mariners
        '
        Me.Mariners.Image = CType(resources.GetObject("Mariners.Image"), System.Drawing.Image)
        Me.Mariners.Location = New System.Drawing.Point(5, 120)
        Me.Mariners.Name = "Mariners"
        Me.Mariners.Size = New System.Drawing.Size(50, 50)
        Me.Mariners.TabIndex = 12
        Me.Mariners.Text = "      "
        '
        'Rangers
        '
        Me.Rangers.Image = CType(resources.GetObject("Rangers.Image"), System.Drawing.Image)
        Me.Rangers.Location = New System.Drawing.Point(61, 120)
        Me.Rangers.Name = "Rangers"
        Me.Rangers.Size = New System.Drawing.Size(50, 50)
        Me.Rangers.TabIndex = 13
        Me.Rangers.Text = "      "
        '
        'Braves
        '
        Me.Braves.Image = CType(resources.GetObject("Braves.Image"), System.Drawing.Image)
        Me.Braves.Location = New System.Drawing.Point(117, 120)
        Me.Braves.Name = "Braves"
        Me.Braves.Size = New System.Drawing.Size(50, 50)
        Me.Braves.TabIndex = 14
        Me.Braves.Text = "      "
        '
        'Nationals
        '
        Me.Nationals.Image = CType(resources.GetObject("Nationals.Image"), System.Drawing.Image)
        Me.Nationals.Location = New System.Drawing.Point(173, 120)
        Me.Nationals.Name = "Nationals"
        Me.Nationals.Size = New System.Drawing.Size(50, 50)
        Me.Nationals.TabIndex = 15
        Me.Nationals.Text = "      "
        '
        'Mets
        '
        Me.Mets.Image = CType(resources.GetObject("Mets.Image"), System.Drawing.Image)
        Me.Mets.Location = New System.Drawing.Point(229, 120)
        Me.Mets.Name = "Mets"
        Me.Mets.Size = New System.Drawing.Size(50, 50)
        Me.Mets.TabIndex = 16
        Me.Mets.Text = "      "
        '
        'Phillies
        '
        Me.Phillies.Image = CType(resources.GetObject("Phillies.Image"), System.Drawing.Image)
        Me.Phillies.Location = New System.Drawing.Point(285, 120)
        Me.Phillies.Name = "Phillies"
        Me.Phillies.Size = New System.Drawing.Size(50, 50)
        Me.Phillies.TabIndex = 17
        Me.Phillies.Text = "      "
        '
        'Marlins
        '
        Me.Marlins.Image = CType(resources.GetObject("Marlins.Image"), System.Drawing.Image)
        Me.Marlins.Location = New System.Drawing.Point(5, 180)
        Me.Marlins.Name = "Marlins"
        Me.Marlins.Size = New System.Drawing.Size(50, 50)
        Me.Marlins.TabIndex = 18
        Me.Marlins.Text = "      "
        '
        'Brewers
        '
        Me.Brewers.Image = CType(resources.GetObject("Brewers.Image"), System.Drawing.Image)
        Me.Brewers.Location = New System.Drawing.Point(61, 180)
        Me.Brewers.Name = "Brewers"
        Me.Brewers.Size = New System.Drawing.Size(50, 50)
        Me.Brewers.TabIndex = 19
        Me.Brewers.Text = "      "
        '
        'Cubs
        '
        Me.Cubs.Image = CType(resources.GetObject("Cubs.Image"), System.Drawing.Image)
        Me.Cubs.Location = New System.Drawing.Point(117, 180)
        Me.Cubs.Name = "Cubs"
        Me.Cubs.Size = New System.Drawing.Size(50, 50)
        Me.Cubs.TabIndex = 20
        Me.Cubs.Text = "      "
        '
        'Reds
        '
        Me.Reds.Image = CType(resources.GetObject("Reds.Image"), System.Drawing.Image)
        Me.Reds.Location = New System.Drawing.Point(173, 180)
        Me.Reds.Name = "Reds"
        Me.Reds.Size = New System.Drawing.Size(50, 50)
        Me.Reds.TabIndex = 21
        Me.Reds.Text = "      "
        '
        'Astros
        '
        Me.Astros.Image = CType(resources.GetObject("Astros.Image"), System.Drawing.Image)
        Me.Astros.Location = New System.Drawing.Point(229, 180)
        Me.Astros.Name = "Astros"
        Me.Astros.Size = New System.Drawing.Size(50, 50)
        Me.Astros.TabIndex = 22
        Me.Astros.Text = "      "
        '
        'Pirates
        '
        Me.Pirates.Image = CType(resources.GetObject("Pirates.Image"), System.Drawing.Image)
        Me.Pirates.Location = New System.Drawing.Point(285, 180)
        Me.Pirates.Name = "Pirates"
        Me.Pirates.Size = New System.Drawing.Size(50, 50)
        Me.Pirates.TabIndex = 23
        Me.Pirates.Text = "      "
        '
        'Cardinals
        '
        Me.Cardinals.Image = CType(resources.GetObject("Cardinals.Image"), System.Drawing.Image)
        Me.Cardinals.Location = New System.Drawing.Point(5, 240)
        Me.Cardinals.Name = "Cardinals"
        Me.Cardinals.Size = New System.Drawing.Size(50, 50)
        Me.Cardinals.TabIndex = 24
        Me.Cardinals.Text = "      "
        '
        'Dodgers
        '
        Me.Dodgers.Image = CType(resources.GetObject("Dodgers.Image"), System.Drawing.Image)
        Me.Dodgers.Location = New System.Drawing.Point(61, 240)
        Me.Dodgers.Name = "Dodgers"
        Me.Dodgers.Size = New System.Drawing.Size(50, 50)
        Me.Dodgers.TabIndex = 25
        Me.Dodgers.Text = "      "
        '
        'Padres
        '
        Me.Padres.Image = CType(resources.GetObject("Padres.Image"), System.Drawing.Image)
        Me.Padres.Location = New System.Drawing.Point(117, 240)
        Me.Padres.Name = "Padres"
        Me.Padres.Size = New System.Drawing.Size(50, 50)
        Me.Padres.TabIndex = 26
        Me.Padres.Text = "      "
        '
        'Giants
        '
        Me.Giants.Image = CType(resources.GetObject("Giants.Image"), System.Drawing.Image)
        Me.Giants.Location = New System.Drawing.Point(173, 240)
        Me.Giants.Name = "Giants"
        Me.Giants.Size = New System.Drawing.Size(50, 50)
        Me.Giants.TabIndex = 27
        Me.Giants.Text = "      "
        '
        'Rockies
        '
        Me.Rockies.Image = CType(resources.GetObject("Rockies.Image"), System.Drawing.Image)
        Me.Rockies.Location = New System.Drawing.Point(229, 240)
        Me.Rockies.Name = "Rockies"
        Me.Rockies.Size = New System.Drawing.Size(50, 50)
        Me.Rockies.TabIndex = 28
        Me.Rockies.Text = "      "
        '
        'Diamondbacks
        '
        Me.Diamondbacks.Image = CType(resources.GetObject("Diamondbacks.Image"), System.Drawing.Image)
        Me.Diamondbacks.Location = New System.Drawing.Point(285, 240)
        Me.Diamondbacks.Name = "Diamondbacks"
        Me.Diamondbacks.Size = New System.Drawing.Size(50, 50)
        Me.Diamondbacks.TabIndex = 29
        Me.Diamondbacks.Text = "      "
        '
        'TeamSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 296)
        Me.Controls.Add(Me.Diamondbacks)
        Me.Controls.Add(Me.Rockies)
        Me.Controls.Add(Me.Giants)
        Me.Controls.Add(Me.Padres)
        Me.Controls.Add(Me.Dodgers)
        Me.Controls.Add(Me.Cardinals)
        Me.Controls.Add(Me.Pirates)
        Me.Controls.Add(Me.Astros)
        Me.Controls.Add(Me.Reds)
        Me.Controls.Add(Me.Cubs)
        Me.Controls.Add(Me.Brewers)
        Me.Controls.Add(Me.Marlins)
        Me.Controls.Add(Me.Phillies)
        Me.Controls.Add(Me.Mets)
        Me.Controls.Add(Me.Nationals)
        Me.Controls.Add(Me.Braves)
        Me.Controls.Add(Me.Rangers)
        Me.Controls.Add(Me.Mariners)
        Me.Controls.Add(Me.Athletics)
        Me.Controls.Add(Me.Angels)
        Me.Controls.Add(Me.Twins)
        Me.Controls.Add(Me.Royals)
        Me.Controls.Add(Me.Tigers)
        Me.Controls.Add(Me.Indians)
        Me.Controls.Add(Me.WhiteSox)
        Me.Controls.Add(Me.Jays)
        Me.Controls.Add(Me.Rays)
        Me.Controls.Add(Me.Yankees)
        Me.Controls.Add(Me.RedSox)
        Me.Controls.Add(Me.Orioles)
        Me.Name = "TeamSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MLB"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Orioles As System.Windows.Forms.Label
    Friend WithEvents RedSox As System.Windows.Forms.Label
    Friend WithEvents Yankees As System.Windows.Forms.Label
    Friend WithEvents Rays As System.Windows.Forms.Label
    Friend WithEvents Jays As System.Windows.Forms.Label
    Friend WithEvents WhiteSox As System.Windows.Forms.Label
    Friend WithEvents Indians As System.Windows.Forms.Label
    Friend WithEvents Tigers As System.Windows.Forms.Label
    Friend WithEvents Royals As System.Windows.Forms.Label
    Friend WithEvents Twins As System.Windows.Forms.Label
    Friend WithEvents Angels As System.Windows.Forms.Label
    Friend WithEvents Athletics As System.Windows.Forms.Label
    Friend WithEvents Mariners As System.Windows.Forms.Label
    Friend WithEvents Rangers As System.Windows.Forms.Label
    Friend WithEvents Braves As System.Windows.Forms.Label
    Friend WithEvents Nationals As System.Windows.Forms.Label
    Friend WithEvents Mets As System.Windows.Forms.Label
    Friend WithEvents Phillies As System.Windows.Forms.Label
    Friend WithEvents Marlins As System.Windows.Forms.Label
    Friend WithEvents Brewers As System.Windows.Forms.Label
    Friend WithEvents Cubs As System.Windows.Forms.Label
    Friend WithEvents Reds As System.Windows.Forms.Label
    Friend WithEvents Astros As System.Windows.Forms.Label
    Friend WithEvents Pirates As System.Windows.Forms.Label
    Friend WithEvents Cardinals As System.Windows.Forms.Label
    Friend WithEvents Dodgers As System.Windows.Forms.Label
    Friend WithEvents Padres As System.Windows.Forms.Label
    Friend WithEvents Giants As System.Windows.Forms.Label
    Friend WithEvents Rockies As System.Windows.Forms.Label
    Friend WithEvents Diamondbacks As System.Windows.Forms.Label

End Class
