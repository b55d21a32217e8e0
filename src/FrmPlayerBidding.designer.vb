<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlayerBidding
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlayerBidding))
        Me.BidBox = New System.Windows.Forms.GroupBox()
        Me.BoxSuits = New System.Windows.Forms.GroupBox()
        Me.BtnSuitChosen = New System.Windows.Forms.Button()
        Me.RBSpades = New System.Windows.Forms.RadioButton()
        Me.RBHearts = New System.Windows.Forms.RadioButton()
        Me.RBClubs = New System.Windows.Forms.RadioButton()
        Me.RBDiamonds = New System.Windows.Forms.RadioButton()
        Me.BtnMakeBid = New System.Windows.Forms.Button()
        Me.RBAbunDeclared = New System.Windows.Forms.RadioButton()
        Me.RBMisereOvert = New System.Windows.Forms.RadioButton()
        Me.RBAbunTrumps = New System.Windows.Forms.RadioButton()
        Me.RBAbunOpen = New System.Windows.Forms.RadioButton()
        Me.RBMisere = New System.Windows.Forms.RadioButton()
        Me.RBSolo = New System.Windows.Forms.RadioButton()
        Me.RBPass = New System.Windows.Forms.RadioButton()
        Me.LblEastBid = New System.Windows.Forms.Label()
        Me.LblNorthBid = New System.Windows.Forms.Label()
        Me.LblWestBid = New System.Windows.Forms.Label()
        Me.BidBox.SuspendLayout()
        Me.BoxSuits.SuspendLayout()
        Me.SuspendLayout()
        '
        'BidBox
        '
        Me.BidBox.BackColor = System.Drawing.Color.Navy
        Me.BidBox.Controls.Add(Me.BoxSuits)
        Me.BidBox.Controls.Add(Me.BtnMakeBid)
        Me.BidBox.Controls.Add(Me.RBAbunDeclared)
        Me.BidBox.Controls.Add(Me.RBMisereOvert)
        Me.BidBox.Controls.Add(Me.RBAbunTrumps)
        Me.BidBox.Controls.Add(Me.RBAbunOpen)
        Me.BidBox.Controls.Add(Me.RBMisere)
        Me.BidBox.Controls.Add(Me.RBSolo)
        Me.BidBox.Controls.Add(Me.RBPass)
        Me.BidBox.Controls.Add(Me.LblEastBid)
        Me.BidBox.Controls.Add(Me.LblNorthBid)
        Me.BidBox.Controls.Add(Me.LblWestBid)
        Me.BidBox.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BidBox.ForeColor = System.Drawing.Color.Cyan
        Me.BidBox.Location = New System.Drawing.Point(12, 12)
        Me.BidBox.Name = "BidBox"
        Me.BidBox.Size = New System.Drawing.Size(476, 327)
        Me.BidBox.TabIndex = 223
        Me.BidBox.TabStop = False
        Me.BidBox.Text = "Select bid by clicking circles on left - then click on Bid Made."
        '
        'BoxSuits
        '
        Me.BoxSuits.BackColor = System.Drawing.Color.Navy
        Me.BoxSuits.Controls.Add(Me.BtnSuitChosen)
        Me.BoxSuits.Controls.Add(Me.RBSpades)
        Me.BoxSuits.Controls.Add(Me.RBHearts)
        Me.BoxSuits.Controls.Add(Me.RBClubs)
        Me.BoxSuits.Controls.Add(Me.RBDiamonds)
        Me.BoxSuits.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxSuits.ForeColor = System.Drawing.Color.Cyan
        Me.BoxSuits.Location = New System.Drawing.Point(262, 22)
        Me.BoxSuits.Name = "BoxSuits"
        Me.BoxSuits.Size = New System.Drawing.Size(214, 131)
        Me.BoxSuits.TabIndex = 224
        Me.BoxSuits.TabStop = False
        Me.BoxSuits.Text = "Click Trumps Desired"
        Me.BoxSuits.Visible = False
        '
        'BtnSuitChosen
        '
        Me.BtnSuitChosen.BackColor = System.Drawing.Color.Blue
        Me.BtnSuitChosen.ForeColor = System.Drawing.Color.Red
        Me.BtnSuitChosen.Location = New System.Drawing.Point(55, 85)
        Me.BtnSuitChosen.Name = "BtnSuitChosen"
        Me.BtnSuitChosen.Size = New System.Drawing.Size(100, 27)
        Me.BtnSuitChosen.TabIndex = 230
        Me.BtnSuitChosen.Text = "&Make Bid"
        Me.BtnSuitChosen.UseVisualStyleBackColor = False
        '
        'RBSpades
        '
        Me.RBSpades.AutoSize = True
        Me.RBSpades.BackColor = System.Drawing.Color.SpringGreen
        Me.RBSpades.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBSpades.ForeColor = System.Drawing.Color.Black
        Me.RBSpades.Location = New System.Drawing.Point(15, 53)
        Me.RBSpades.Name = "RBSpades"
        Me.RBSpades.Size = New System.Drawing.Size(82, 20)
        Me.RBSpades.TabIndex = 229
        Me.RBSpades.Text = "SPADES"
        Me.RBSpades.UseVisualStyleBackColor = False
        '
        'RBHearts
        '
        Me.RBHearts.AutoSize = True
        Me.RBHearts.BackColor = System.Drawing.Color.SpringGreen
        Me.RBHearts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBHearts.ForeColor = System.Drawing.Color.Red
        Me.RBHearts.Location = New System.Drawing.Point(125, 53)
        Me.RBHearts.Name = "RBHearts"
        Me.RBHearts.Size = New System.Drawing.Size(82, 20)
        Me.RBHearts.TabIndex = 228
        Me.RBHearts.Text = "HEARTS"
        Me.RBHearts.UseVisualStyleBackColor = False
        '
        'RBClubs
        '
        Me.RBClubs.AutoSize = True
        Me.RBClubs.BackColor = System.Drawing.Color.SpringGreen
        Me.RBClubs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBClubs.ForeColor = System.Drawing.Color.Black
        Me.RBClubs.Location = New System.Drawing.Point(125, 24)
        Me.RBClubs.Name = "RBClubs"
        Me.RBClubs.Size = New System.Drawing.Size(73, 20)
        Me.RBClubs.TabIndex = 227
        Me.RBClubs.Text = "CLUBS"
        Me.RBClubs.UseVisualStyleBackColor = False
        '
        'RBDiamonds
        '
        Me.RBDiamonds.AutoSize = True
        Me.RBDiamonds.BackColor = System.Drawing.Color.SpringGreen
        Me.RBDiamonds.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBDiamonds.ForeColor = System.Drawing.Color.Red
        Me.RBDiamonds.Location = New System.Drawing.Point(15, 24)
        Me.RBDiamonds.Name = "RBDiamonds"
        Me.RBDiamonds.Size = New System.Drawing.Size(104, 20)
        Me.RBDiamonds.TabIndex = 226
        Me.RBDiamonds.Text = "DIAMONDS"
        Me.RBDiamonds.UseVisualStyleBackColor = False
        '
        'BtnMakeBid
        '
        Me.BtnMakeBid.BackColor = System.Drawing.Color.Lime
        Me.BtnMakeBid.ForeColor = System.Drawing.Color.Black
        Me.BtnMakeBid.Location = New System.Drawing.Point(171, 291)
        Me.BtnMakeBid.Name = "BtnMakeBid"
        Me.BtnMakeBid.Size = New System.Drawing.Size(107, 27)
        Me.BtnMakeBid.TabIndex = 229
        Me.BtnMakeBid.Text = "&Make Bid"
        Me.BtnMakeBid.UseVisualStyleBackColor = False
        '
        'RBAbunDeclared
        '
        Me.RBAbunDeclared.AutoSize = True
        Me.RBAbunDeclared.BackColor = System.Drawing.Color.DarkBlue
        Me.RBAbunDeclared.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAbunDeclared.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBAbunDeclared.Location = New System.Drawing.Point(6, 263)
        Me.RBAbunDeclared.Name = "RBAbunDeclared"
        Me.RBAbunDeclared.Size = New System.Drawing.Size(441, 20)
        Me.RBAbunDeclared.TabIndex = 227
        Me.RBAbunDeclared.Text = "Abundance Declared - Win all Tricks - No Trumps - 6 Units"
        Me.RBAbunDeclared.UseVisualStyleBackColor = False
        '
        'RBMisereOvert
        '
        Me.RBMisereOvert.AutoSize = True
        Me.RBMisereOvert.BackColor = System.Drawing.Color.DarkBlue
        Me.RBMisereOvert.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBMisereOvert.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBMisereOvert.Location = New System.Drawing.Point(6, 237)
        Me.RBMisereOvert.Name = "RBMisereOvert"
        Me.RBMisereOvert.Size = New System.Drawing.Size(446, 20)
        Me.RBMisereOvert.TabIndex = 228
        Me.RBMisereOvert.Text = "Misère Overt - No Tricks - No Trumps - Face Down -4 Units"
        Me.RBMisereOvert.UseVisualStyleBackColor = False
        '
        'RBAbunTrumps
        '
        Me.RBAbunTrumps.AutoSize = True
        Me.RBAbunTrumps.BackColor = System.Drawing.Color.DarkBlue
        Me.RBAbunTrumps.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAbunTrumps.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBAbunTrumps.Location = New System.Drawing.Point(6, 211)
        Me.RBAbunTrumps.Name = "RBAbunTrumps"
        Me.RBAbunTrumps.Size = New System.Drawing.Size(428, 20)
        Me.RBAbunTrumps.TabIndex = 226
        Me.RBAbunTrumps.Text = "Abundance Trumps - 9 Tricks - Current Trumps - 3 Units"
        Me.RBAbunTrumps.UseVisualStyleBackColor = False
        '
        'RBAbunOpen
        '
        Me.RBAbunOpen.AutoSize = True
        Me.RBAbunOpen.BackColor = System.Drawing.Color.DarkBlue
        Me.RBAbunOpen.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAbunOpen.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBAbunOpen.Location = New System.Drawing.Point(6, 185)
        Me.RBAbunOpen.Name = "RBAbunOpen"
        Me.RBAbunOpen.Size = New System.Drawing.Size(407, 20)
        Me.RBAbunOpen.TabIndex = 222
        Me.RBAbunOpen.Text = "Abundance Open -9 Tricks - Choose Trumps - 3 Units"
        Me.RBAbunOpen.UseVisualStyleBackColor = False
        '
        'RBMisere
        '
        Me.RBMisere.AutoSize = True
        Me.RBMisere.BackColor = System.Drawing.Color.DarkBlue
        Me.RBMisere.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBMisere.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBMisere.Location = New System.Drawing.Point(6, 159)
        Me.RBMisere.Name = "RBMisere"
        Me.RBMisere.Size = New System.Drawing.Size(335, 20)
        Me.RBMisere.TabIndex = 223
        Me.RBMisere.Text = "Misère - win no tricks - No trumps - 2 Units"
        Me.RBMisere.UseVisualStyleBackColor = False
        '
        'RBSolo
        '
        Me.RBSolo.AutoSize = True
        Me.RBSolo.BackColor = System.Drawing.Color.DarkBlue
        Me.RBSolo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBSolo.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBSolo.Location = New System.Drawing.Point(6, 133)
        Me.RBSolo.Name = "RBSolo"
        Me.RBSolo.Size = New System.Drawing.Size(226, 20)
        Me.RBSolo.TabIndex = 224
        Me.RBSolo.Text = "Solo - Win 5 tricks for 1 Unit"
        Me.RBSolo.UseVisualStyleBackColor = False
        '
        'RBPass
        '
        Me.RBPass.AutoSize = True
        Me.RBPass.BackColor = System.Drawing.Color.DarkBlue
        Me.RBPass.Checked = True
        Me.RBPass.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBPass.ForeColor = System.Drawing.Color.Chartreuse
        Me.RBPass.Location = New System.Drawing.Point(6, 107)
        Me.RBPass.Name = "RBPass"
        Me.RBPass.Size = New System.Drawing.Size(163, 20)
        Me.RBPass.TabIndex = 225
        Me.RBPass.TabStop = True
        Me.RBPass.Text = "Pass - Make No Bid"
        Me.RBPass.UseVisualStyleBackColor = False
        '
        'LblEastBid
        '
        Me.LblEastBid.AutoSize = True
        Me.LblEastBid.BackColor = System.Drawing.Color.Aqua
        Me.LblEastBid.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEastBid.ForeColor = System.Drawing.Color.Black
        Me.LblEastBid.Location = New System.Drawing.Point(15, 75)
        Me.LblEastBid.Name = "LblEastBid"
        Me.LblEastBid.Size = New System.Drawing.Size(67, 16)
        Me.LblEastBid.TabIndex = 5
        Me.LblEastBid.Text = "East Bid"
        '
        'LblNorthBid
        '
        Me.LblNorthBid.AutoSize = True
        Me.LblNorthBid.BackColor = System.Drawing.Color.Aqua
        Me.LblNorthBid.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNorthBid.ForeColor = System.Drawing.Color.Black
        Me.LblNorthBid.Location = New System.Drawing.Point(15, 46)
        Me.LblNorthBid.Name = "LblNorthBid"
        Me.LblNorthBid.Size = New System.Drawing.Size(75, 16)
        Me.LblNorthBid.TabIndex = 4
        Me.LblNorthBid.Text = "North Bid"
        '
        'LblWestBid
        '
        Me.LblWestBid.AutoSize = True
        Me.LblWestBid.BackColor = System.Drawing.Color.Aqua
        Me.LblWestBid.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWestBid.ForeColor = System.Drawing.Color.Black
        Me.LblWestBid.Location = New System.Drawing.Point(15, 19)
        Me.LblWestBid.Name = "LblWestBid"
        Me.LblWestBid.Size = New System.Drawing.Size(72, 16)
        Me.LblWestBid.TabIndex = 2
        Me.LblWestBid.Text = "West Bid"
        '
        'FrmPlayerBidding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkBlue
        Me.ClientSize = New System.Drawing.Size(491, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.BidBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(330, 200)
        Me.Name = "FrmPlayerBidding"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Make your bids below - move form with mouse to view table if required"
        Me.BidBox.ResumeLayout(False)
        Me.BidBox.PerformLayout()
        Me.BoxSuits.ResumeLayout(False)
        Me.BoxSuits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BidBox As System.Windows.Forms.GroupBox
    Friend WithEvents BtnMakeBid As System.Windows.Forms.Button
    Friend WithEvents RBAbunDeclared As System.Windows.Forms.RadioButton
    Friend WithEvents RBMisereOvert As System.Windows.Forms.RadioButton
    Friend WithEvents RBAbunTrumps As System.Windows.Forms.RadioButton
    Friend WithEvents RBAbunOpen As System.Windows.Forms.RadioButton
    Friend WithEvents RBMisere As System.Windows.Forms.RadioButton
    Friend WithEvents RBSolo As System.Windows.Forms.RadioButton
    Friend WithEvents RBPass As System.Windows.Forms.RadioButton
    Friend WithEvents LblEastBid As System.Windows.Forms.Label
    Friend WithEvents LblNorthBid As System.Windows.Forms.Label
    Friend WithEvents LblWestBid As System.Windows.Forms.Label
    Friend WithEvents BoxSuits As System.Windows.Forms.GroupBox
    Friend WithEvents RBSpades As System.Windows.Forms.RadioButton
    Friend WithEvents RBHearts As System.Windows.Forms.RadioButton
    Friend WithEvents RBClubs As System.Windows.Forms.RadioButton
    Friend WithEvents RBDiamonds As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSuitChosen As System.Windows.Forms.Button
End Class
