Partial Public Class SeniorMultiDivisionMultiRing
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

    ''' <summary>
    ''' One tab per ring (TabPage1 to 4 are rings 1 to 4), each with its rider grid, team grid,
    ''' partner list and class pictures; the controls the code does not use are not made.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBox1 = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(12, 6), .Size = New System.Drawing.Size(900, 20), .ReadOnly = True}
        Me.TextBox6 = New System.Windows.Forms.TextBox With {.Location = New System.Drawing.Point(930, 6), .Size = New System.Drawing.Size(240, 20), .ReadOnly = True}
        Me.TabControl1 = New System.Windows.Forms.TabControl With {.Location = New System.Drawing.Point(6, 32), .Size = New System.Drawing.Size(1170, 620)}
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ADivisionRiders = makegrid("TBBBBBBBBBBBBBBBBBBBTTT", gridheaders({"Rider", "#"}, 17, {"Partner", "Slots Used", "Max Slots", "Team #"}), 48, 330)
        Me.ADivisionTeams = makegrid("TTBBBBBBBBBBBBBBBBBTTT", gridheaders({"Team Name", "Event Slots "}, 17, {"Avail Team Slots ", "Team #", "Division"}), 384, 200)
        Me.ADivisionTeams.ReadOnly = True
        Me.APartnerlst = New System.Windows.Forms.ListBox()
        Me.Aclass1pic = New System.Windows.Forms.PictureBox()
        Me.Aclass2pic = New System.Windows.Forms.PictureBox()
        Me.Aclass3pic = New System.Windows.Forms.PictureBox()
        Me.Aclass4pic = New System.Windows.Forms.PictureBox()
        Me.Aclass5pic = New System.Windows.Forms.PictureBox()
        Me.Aclass6pic = New System.Windows.Forms.PictureBox()
        Me.Aclass7pic = New System.Windows.Forms.PictureBox()
        Me.Aclass8pic = New System.Windows.Forms.PictureBox()
        Me.Aclass9pic = New System.Windows.Forms.PictureBox()
        Me.Aclass10pic = New System.Windows.Forms.PictureBox()
        Me.Aclass11pic = New System.Windows.Forms.PictureBox()
        Me.Aclass12pic = New System.Windows.Forms.PictureBox()
        Me.Aclass13pic = New System.Windows.Forms.PictureBox()
        Me.Aclass14pic = New System.Windows.Forms.PictureBox()
        Me.Aclass15pic = New System.Windows.Forms.PictureBox()
        Me.Aclass16pic = New System.Windows.Forms.PictureBox()
        Me.Aclass17pic = New System.Windows.Forms.PictureBox()
        Me.Aclass18pic = New System.Windows.Forms.PictureBox()
        Me.BDivisionRiders = makegrid("TBBBBBBBBBBBBBBBBBBBTTT", gridheaders({"Rider", "#"}, 17, {"Partner", "Slots Used", "Max Slots", "Team #"}), 48, 330)
        Me.BDivisionTeams = makegrid("TTBBBBBBBBBBBBBBBBBTTT", gridheaders({"Team Name", "Event Slots "}, 17, {"Avail Team Slots ", "Team #", "Division"}), 384, 200)
        Me.BDivisionTeams.ReadOnly = True
        Me.BPartnerlst = New System.Windows.Forms.ListBox()
        Me.Bclass1pic = New System.Windows.Forms.PictureBox()
        Me.Bclass2pic = New System.Windows.Forms.PictureBox()
        Me.Bclass3pic = New System.Windows.Forms.PictureBox()
        Me.Bclass4pic = New System.Windows.Forms.PictureBox()
        Me.Bclass5pic = New System.Windows.Forms.PictureBox()
        Me.Bclass6pic = New System.Windows.Forms.PictureBox()
        Me.Bclass7pic = New System.Windows.Forms.PictureBox()
        Me.Bclass8pic = New System.Windows.Forms.PictureBox()
        Me.Bclass9pic = New System.Windows.Forms.PictureBox()
        Me.Bclass10pic = New System.Windows.Forms.PictureBox()
        Me.Bclass11pic = New System.Windows.Forms.PictureBox()
        Me.Bclass12pic = New System.Windows.Forms.PictureBox()
        Me.Bclass13pic = New System.Windows.Forms.PictureBox()
        Me.Bclass14pic = New System.Windows.Forms.PictureBox()
        Me.Bclass15pic = New System.Windows.Forms.PictureBox()
        Me.Bclass16pic = New System.Windows.Forms.PictureBox()
        Me.Bclass17pic = New System.Windows.Forms.PictureBox()
        Me.Bclass18pic = New System.Windows.Forms.PictureBox()
        Me.CDivisionRiders = makegrid("TBBBBBBBBBBBBBBBBBBBTTT", gridheaders({"Rider", "#"}, 17, {"Partner", "Slots Used", "Max Slots", "Team #"}), 48, 330)
        Me.CDivisionTeams = makegrid("TTBBBBBBBBBBBBBBBBBTTT", gridheaders({"Team Name", "Event Slots "}, 17, {"Avail Team Slots ", "Team #", "Division"}), 384, 200)
        Me.CDivisionTeams.ReadOnly = True
        Me.CPartnerlst = New System.Windows.Forms.ListBox()
        Me.Cclass1pic = New System.Windows.Forms.PictureBox()
        Me.Cclass2pic = New System.Windows.Forms.PictureBox()
        Me.Cclass3pic = New System.Windows.Forms.PictureBox()
        Me.Cclass4pic = New System.Windows.Forms.PictureBox()
        Me.Cclass5pic = New System.Windows.Forms.PictureBox()
        Me.Cclass6pic = New System.Windows.Forms.PictureBox()
        Me.Cclass7pic = New System.Windows.Forms.PictureBox()
        Me.Cclass8pic = New System.Windows.Forms.PictureBox()
        Me.Cclass9pic = New System.Windows.Forms.PictureBox()
        Me.Cclass10pic = New System.Windows.Forms.PictureBox()
        Me.Cclass11pic = New System.Windows.Forms.PictureBox()
        Me.Cclass12pic = New System.Windows.Forms.PictureBox()
        Me.Cclass13pic = New System.Windows.Forms.PictureBox()
        Me.Cclass14pic = New System.Windows.Forms.PictureBox()
        Me.Cclass15pic = New System.Windows.Forms.PictureBox()
        Me.Cclass16pic = New System.Windows.Forms.PictureBox()
        Me.Cclass17pic = New System.Windows.Forms.PictureBox()
        Me.Cclass18pic = New System.Windows.Forms.PictureBox()
        Me.DDivisionRiders = makegrid("TBBBBBBBBBBBBBBBBBBBTTT", gridheaders({"Rider", "#"}, 17, {"Partner", "Slots Used", "Max Slots", "Team #"}), 48, 330)
        Me.DDivisionTeams = makegrid("TTBBBBBBBBBBBBBBBBBTTT", gridheaders({"Team Name", "Event Slots "}, 17, {"Avail Team Slots ", "Team #", "Division"}), 384, 200)
        Me.DDivisionTeams.ReadOnly = True
        Me.DPartnerlst = New System.Windows.Forms.ListBox()
        Me.Dclass1pic = New System.Windows.Forms.PictureBox()
        Me.Dclass2pic = New System.Windows.Forms.PictureBox()
        Me.Dclass3pic = New System.Windows.Forms.PictureBox()
        Me.Dclass4pic = New System.Windows.Forms.PictureBox()
        Me.Dclass5pic = New System.Windows.Forms.PictureBox()
        Me.Dclass6pic = New System.Windows.Forms.PictureBox()
        Me.Dclass7pic = New System.Windows.Forms.PictureBox()
        Me.Dclass8pic = New System.Windows.Forms.PictureBox()
        Me.Dclass9pic = New System.Windows.Forms.PictureBox()
        Me.Dclass10pic = New System.Windows.Forms.PictureBox()
        Me.Dclass11pic = New System.Windows.Forms.PictureBox()
        Me.Dclass12pic = New System.Windows.Forms.PictureBox()
        Me.Dclass13pic = New System.Windows.Forms.PictureBox()
        Me.Dclass14pic = New System.Windows.Forms.PictureBox()
        Me.Dclass15pic = New System.Windows.Forms.PictureBox()
        Me.Dclass16pic = New System.Windows.Forms.PictureBox()
        Me.Dclass17pic = New System.Windows.Forms.PictureBox()
        Me.Dclass18pic = New System.Windows.Forms.PictureBox()
        layouttab(Me.TabPage1, 1, Me.ADivisionRiders, Me.ADivisionTeams, Me.APartnerlst, {Me.Aclass1pic, Me.Aclass2pic, Me.Aclass3pic, Me.Aclass4pic, Me.Aclass5pic, Me.Aclass6pic, Me.Aclass7pic, Me.Aclass8pic, Me.Aclass9pic, Me.Aclass10pic, Me.Aclass11pic, Me.Aclass12pic, Me.Aclass13pic, Me.Aclass14pic, Me.Aclass15pic, Me.Aclass16pic, Me.Aclass17pic})
        layouttab(Me.TabPage2, 2, Me.BDivisionRiders, Me.BDivisionTeams, Me.BPartnerlst, {Me.Bclass1pic, Me.Bclass2pic, Me.Bclass3pic, Me.Bclass4pic, Me.Bclass5pic, Me.Bclass6pic, Me.Bclass7pic, Me.Bclass8pic, Me.Bclass9pic, Me.Bclass10pic, Me.Bclass11pic, Me.Bclass12pic, Me.Bclass13pic, Me.Bclass14pic, Me.Bclass15pic, Me.Bclass16pic, Me.Bclass17pic})
        layouttab(Me.TabPage3, 3, Me.CDivisionRiders, Me.CDivisionTeams, Me.CPartnerlst, {Me.Cclass1pic, Me.Cclass2pic, Me.Cclass3pic, Me.Cclass4pic, Me.Cclass5pic, Me.Cclass6pic, Me.Cclass7pic, Me.Cclass8pic, Me.Cclass9pic, Me.Cclass10pic, Me.Cclass11pic, Me.Cclass12pic, Me.Cclass13pic, Me.Cclass14pic, Me.Cclass15pic, Me.Cclass16pic, Me.Cclass17pic})
        layouttab(Me.TabPage4, 4, Me.DDivisionRiders, Me.DDivisionTeams, Me.DPartnerlst, {Me.Dclass1pic, Me.Dclass2pic, Me.Dclass3pic, Me.Dclass4pic, Me.Dclass5pic, Me.Dclass6pic, Me.Dclass7pic, Me.Dclass8pic, Me.Dclass9pic, Me.Dclass10pic, Me.Dclass11pic, Me.Dclass12pic, Me.Dclass13pic, Me.Dclass14pic, Me.Dclass15pic, Me.Dclass16pic, Me.Dclass17pic})
        ' Only 17 senior classes: the eighteenth picture of each tab is made but not shown.
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.ColumnCount = 2, .RowCount = 1, .Location = New System.Drawing.Point(1010, 660), .Size = New System.Drawing.Size(166, 32)}
        Me.Updatebtn = New System.Windows.Forms.Button With {.Text = "Update", .Anchor = System.Windows.Forms.AnchorStyles.None, .Size = New System.Drawing.Size(75, 26)}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Text = "Cancel", .Anchor = System.Windows.Forms.AnchorStyles.None, .Size = New System.Drawing.Size(75, 26)}
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Updatebtn, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        '
        'SeniorMultiDivisionMultiRing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1184, 700)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "SeniorMultiDivisionMultiRing"
        Me.Text = "Senior Multi Division Multi Ring Schedule"

    End Sub
End Class
