''' <summary>
''' Start-up, the series of the Test Info tab, the ports list and the preferences.
''' </summary>
Public Class SeriesTests

    ''' <summary>
    ''' A series is added or picked by typing its name and pressing Enter (character 13) in the
    ''' series box.
    ''' </summary>
    Private Shared Sub TypeSeries(ByVal r As Rig, ByVal name As String)
        r.Main.cboExistingSeries.Text = name
        Rig.Raise(r.Main.cboExistingSeries, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    <Fact>
    Public Sub StartWithNoSeriesSaysSo()
        Rig.Run(Sub(r)
                    r.Start()
                    ' With no rows in the tests table, the counter reads "0 of 0" and a prompt to
                    ' add a series shows at start.
                    Assert.Equal("0 of 0", r.Main.lblNav.Text)
                    Assert.Contains("Please type in the name of a test and add record to begin using Pulltest", r.Messages)
                End Sub)
    End Sub

    <Fact>
    Public Sub StartShowsTheFirstSeriesAndPrevNextMoveThroughThem()
        Rig.Run(Sub(r)
                    Rig.AddSeries("Alpha", 1, 0)
                    Rig.AddSeries("Beta", 2, 3)
                    r.Start()
                    Assert.Equal("Alpha", r.Main.cboExistingSeries.Text)
                    Assert.Equal("1", r.Main.txtautoid.Text)
                    Assert.Equal("1 of 2", r.Main.lblNav.Text)
                    ' Two clicks on Next from the first of two series end on the second, because
                    ' Next at the last series stays there. Likewise two clicks on Prev stop at the
                    ' first.
                    Rig.Click(r.Main.btnNext)
                    Rig.Click(r.Main.btnNext)
                    Assert.Equal("Beta", r.Main.cboExistingSeries.Text)
                    Assert.Equal("3", r.Main.txtnumtests.Text)
                    Assert.Equal("2 of 2", r.Main.lblNav.Text)
                    Rig.Click(r.Main.btnPrev)
                    Rig.Click(r.Main.btnPrev)
                    Assert.Equal("Alpha", r.Main.cboExistingSeries.Text)
                    Assert.Equal("1 of 2", r.Main.lblNav.Text)
                    Assert.Empty(r.Messages)
                End Sub)
    End Sub

    <Fact>
    Public Sub EnterAddsANewSeriesOrGoesToAnExistingOne()
        Rig.Run(Sub(r)
                    r.Start()
                    TypeSeries(r, "Bolt A")
                    TypeSeries(r, "Bolt B")
                    Assert.Equal("2 of 2", r.Main.lblNav.Text)
                    ' Execute returns SQLite integers as Long, hence 2L. A new series gets the
                    ' next id and no tests, and its folder is named from the series name and id.
                    Assert.Equal(2L, Rig.Execute("SELECT IDnumber FROM tests WHERE SeriesName = 'Bolt B'"))
                    Assert.Equal(0L, Rig.Execute("SELECT NumTests FROM tests WHERE SeriesName = 'Bolt B'"))
                    Assert.True(Directory.Exists(Rig.Data & "/Bolt A ID_1"))
                    Assert.True(Directory.Exists(Rig.Data & "/Bolt B ID_2"))
                    ' Typing an existing name moves to that series instead of adding a row, so the
                    ' table still has 2 rows.
                    TypeSeries(r, "Bolt A")
                    Assert.Equal("1 of 2", r.Main.lblNav.Text)
                    Assert.Equal("1", r.Main.txtautoid.Text)
                    Assert.Equal(2L, Rig.Execute("SELECT COUNT(*) FROM tests"))
                End Sub)
    End Sub

    <Fact>
    Public Sub SeriesNamesTakeOnlyLettersDigitsSpaceAndAFewSigns()
        Rig.Run(Sub(r)
                    r.Start()
                    ' Handled stays False for keys the box accepts and is set True for keys it
                    ' refuses. The name ends up in a folder name, as the previous test shows.
                    For Each key As Char In "aZ9 &_#"
                        Dim press As New KeyPressEventArgs(key)
                        Rig.Raise(r.Main.cboExistingSeries, "OnKeyPress", press)
                        Assert.False(press.Handled, key)
                    Next
                    For Each key As Char In "./\*?"""
                        Dim press As New KeyPressEventArgs(key)
                        Rig.Raise(r.Main.cboExistingSeries, "OnKeyPress", press)
                        Assert.True(press.Handled, key)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub SelectCOMListsTheSimulatedPorts()
        Rig.Run(Sub(r)
                    r.Plug(3)
                    ' An empty file named COM12 in the ports folder also counts as a port. The
                    ' list is in numeric order, 3 before 12, not text order.
                    File.WriteAllText(Rig.Ports & "/COM12", "")
                    r.Start()
                    Assert.Equal({"3", "12"}, r.Main.cboCOMs.Items.Cast(Of String))
                    Assert.Contains("2 COM port(s) found", r.Main.txtData.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub PreferencesComeBackAfterARestart()
        Rig.Run(Sub(r)
                    r.Start()
                    r.Main.cboUnits.Text = "All Imperial"
                    r.Main.txtL1span.Text = "22040"
                    r.Main.chkCustom.Checked = True
                    r.Main.txtMaxLoad.Text = "50"
                    r.Main.selPot.Checked = True
                    Rig.Click(r.Main.btnSavePrefs)
                    ' Closing disposes the default form, and Start shows a new one, which must
                    ' read back what btnSavePrefs stored.
                    r.Main.Close()
                    r.Start()
                    Assert.Equal("All Imperial", r.Main.cboUnits.Text)
                    Assert.Equal("22040", r.Main.txtL1span.Text)
                    Assert.True(r.Main.chkCustom.Checked)
                    Assert.True(r.Main.selPot.Checked)
                    Assert.False(r.Main.selMag.Checked)
                    ' With chkCustom on, the maximum load of 50 becomes the left axis maximum of
                    ' the live chart.
                    Assert.Equal(50.0, r.Main.Chart1.Axis.Left.Maximum)
                    ' Area was never set before saving, so it comes back empty.
                    Assert.Equal("", r.Main.txtArea.Text)
                    ' Closing on the Configuration tab saves too.
                    r.Main.txtArea.Text = "3.5"
                    r.Main.TabControl1.SelectedIndex = 5
                    r.Main.Close()
                    r.Start()
                    Assert.Equal("3.5", r.Main.txtArea.Text)
                End Sub)
    End Sub
End Class
