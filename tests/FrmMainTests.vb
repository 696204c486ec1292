''' <summary>
''' Drives FrmMain through its named controls with the UiTest helpers: most tests call LoadChart on
''' the sample chart, then set a combo box, check-list item or button and compare bound grids, each
''' row joined with "|". Every expected string comes from that one chart, so changing the chart or a
''' column order changes them all. Private handlers are reached with CallPrivate, and modal windows
''' are answered from a timer that ticks inside the modal loop.
''' </summary>
Public Class FrmMainTests
    Inherits UiTest

    <Fact>
    Public Sub LoadChartFillsPlanetsAndCusps()
        Dim main = LoadChart()

        ' Nine planet rows, Su to Ke, each four values wide and starting with the planet itself.
        Assert.Equal({"Su|Su|Ke|Ve", "Mo|Mo|Me|Sa", "Ma|Ma|Ke|Mo", "Me|Su|Su|Ra", "Ju|Ju|Ke|Me", "Ve|Me|Su|Ju", "Sa|Sa|Ra|Ke", "Ra|Me|Ra|Ma", "Ke|Ju|Ke|Su"},
                     Rows(Ctl(Of DataGridView)(main, "dgPlanets")))
        Assert.Equal({"1st|Sa|Mo|Ju", "2nd|Sa|Ra|Me", "3rd|Ju|Sa|Ve", "4th|Ma|Ve|Sa", "5th|Ve|Mo|Ma", "6th|Me|Ra|Ke", "7th|Mo|Sa|Ve", "8th|Su|Ve|Ra", "9th|Me|Mo|Su", "10th|Ve|Ra|Mo", "11th|Ma|Sa|Ju", "12th|Ju|Ve|Me"},
                     Rows(Ctl(Of DataGridView)(main, "dgCusps")))
    End Sub

    <Fact>
    Public Sub BlankEntryInAHousePlanetListIsSkipped()
        Dim chart = IO.Path.Combine(IO.Path.GetTempPath(), "st-blank.txt")
        ' The temp copy turns the house list ending in Ju,Ke into Ju, Ne, Ke, adding an entry and
        ' spaces after the commas.
        IO.File.WriteAllText(chart, IO.File.ReadAllText(ChartPath).Replace("00"" Ju,Ke", "00"" Ju, Ne, Ke"))

        Dim main = LoadChart(chart)

        ' Tables(11) is the twelfth house; its Occupant rows must hold only Ju and Ke, so the
        ' added Ne entry is dropped.
        Assert.Equal({"Ju", "Ke"}, main.dsHouses.Tables(11).Select("[Cusp 12]='Occupant'").Select(Function(r) CStr(r(1)).Trim()))
    End Sub

    <Fact>
    Public Sub BeforeALoadEventsAndACancelledLoadChangeNothing()
        Dim main = DefaultForm(Of ST.FrmMain)()
        main.Show()
        Ctl(Of ComboBox)(main, "ddlMatter").SelectedItem = "Marriage"
        Assert.Equal({"2", "7", "11"}, Ctl(Of CheckedListBox)(main, "chkLstCSL").CheckedItems.Cast(Of String))

        Dim seen As New List(Of String)
        ' PerformClick below blocks in the dialog's modal loop on this thread, so each tick
        ' records every modal form and clicks its cancel button, or its accept button when it has
        ' none.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                           seen.Add(f.GetType().Name)
                                           CType(If(f.CancelButton, f.AcceptButton), IButtonControl).PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            Ctl(Of Button)(main, "btnLoadFile").PerformClick()
        End Using

        ' Exactly one modal appeared, so cancelling the file dialog opens no further window.
        Assert.Single(seen)
        ' LoadChart puts the chart path in TextBox1, so an empty box shows the cancel loaded
        ' nothing.
        Assert.Equal("", Ctl(Of TextBox)(main, "TextBox1").Text)
    End Sub

    <Fact>
    Public Sub MarriageChecksCusps2_7_11AndFillsTheirSignificators()
        Dim main = LoadChart()
        Dim csl = Ctl(Of CheckedListBox)(main, "chkLstCSL")

        Ctl(Of ComboBox)(main, "ddlMatter").SelectedItem = "Marriage"

        Assert.Equal({"2", "7", "11"}, csl.CheckedItems.Cast(Of String))
        ' Marriage also moves the CSL drop-down to index 6, and the significator grid gets one row
        ' per checked cusp.
        Assert.Equal(6, Ctl(Of ComboBox)(main, "ddlCSL").SelectedIndex)
        Assert.Equal({"2|Sa,||Sa|", "7|Mo,||Mo|", "11|||Ma|"}, Rows(Ctl(Of DataGridView)(main, "dgSignificator")))
    End Sub

    <Fact>
    Public Sub CuspPicksItsSubLordAndTheNodesLords()
        Dim main = LoadChart()

        ' Rows with an empty first value belong to the step above; '(12), 12,3' is Ju's lookup
        ' 12,12,3 with its first house put in parentheses.
        Ctl(Of ComboBox)(main, "ddlCSL").SelectedIndex = 5

        Assert.Equal({"1|CLS|Ke|(12), ", "|Star Lord|Ke|(12), ", "|Sign Lord|Ju|(12), 12,3",
                      "2|CLS->Star Lord|Ke|(12), ", "|Star Lord|Ke|(12), ", "|Sign Lord|Ju|(12), 12,3",
                      "3|CLS->Sub Lord|Su|(8), 8"}, Rows(Ctl(Of DataGridView)(main, "dgPromise")))
    End Sub

    <Fact>
    Public Sub PlanetAsCslFillsThePromise()
        Dim main = LoadChart()

        ' Choosing a planet skips the cusp: Ve's lookup 9,5,10 becomes '(9), 5,10' and its star
        ' lord Su's 8,8 becomes '(8), 8'.
        Ctl(Of ComboBox)(main, "ddlCSLAsPlanet").SelectedItem = "Ve"

        Assert.Equal({"1|CLS|Ve|(9), 5,10", "2|CLS->Star Lord|Su|(8), 8", "3|CLS->Sub Lord|Ju|(12), 12,3"},
                     Rows(Ctl(Of DataGridView)(main, "dgPromise")))
    End Sub

    <Fact>
    Public Sub RefreshRebuildsSignificatorsFromTheCheckList()
        Dim main = LoadChart()

        ' A check-list index is one less than its cusp number, so items 5 and 7 give rows 6 and 8.
        Ctl(Of CheckedListBox)(main, "chkLstCSL").SetItemChecked(5, True)
        Ctl(Of CheckedListBox)(main, "chkLstCSL").SetItemChecked(7, True)
        Ctl(Of Button)(main, "btnRefreshSignificators").PerformClick()

        Assert.Equal({"6|Ra,|Sa,Ra,,|Me|Mo,", "8|Su,Me,|Me,Ve,,Mo,,|Su|Me,Ve,"}, Rows(Ctl(Of DataGridView)(main, "dgSignificator")))
    End Sub

    <Fact>
    Public Sub ExportWritesTheSignificatorAndCuspTables()
        Dim main = LoadChart()
        Dim stDoc = ChartPath.Replace(".txt", "-ST.doc")
        Dim cuspsDoc = ChartPath.Replace(".txt", "-Cusps.doc")
        ' Pre-filling the ST file proves export overwrites it rather than appending.
        IO.File.WriteAllText(stDoc, "old")

        Ctl(Of Button)(main, "btnExport").PerformClick()

        Dim st = IO.File.ReadAllText(stDoc)
        Assert.StartsWith("<html><body>", st)
        Assert.Contains("<table border=""1"">", st)
        Assert.Contains("<tr><th>Pl</th><th>Pl-Signify</th><th>Star</th>", st)
        Assert.Contains("<tr><td>T-Me</td><td>8,6,9</td><td>Su</td><td>8,8</td><td>Ra</td><td>6</td><td>2</td><td>Sa</td></tr>", st)
        Assert.Contains("<p>Ra: 6,6,4,4,11,12,12,8,6,9,8,8,8,6</p>", st)
        Assert.Contains("<p>Ke: 12,12,8,8,12,12,8,6,9</p>", st)
        Dim cusps = IO.File.ReadAllText(cuspsDoc)
        Assert.Contains("<tr><td>Cusp 2 Owner</td><td>Sa</td><td>2,1,2</td><td>Ra</td><td>6</td><td>Ke</td><td>12</td><td>4,8,11</td><td>Ma,Su,Me</td>", cusps)
        ' Only the ST file carries the Ra and Ke significator lines; the cusp table is written
        ' without them.
        Assert.DoesNotContain("Ra:", cusps)
    End Sub

    <Fact>
    Public Sub AboutMeShowsProductVersionAndAuthor()
        Dim main = LoadChart()
        Dim texts As String() = Nothing

        ' Button1 opens the About dialog modally; the answer reads every control's text, then
        ' closes it.
        AnswerModal(Sub() Ctl(Of Button)(main, "Button1").PerformClick(),
                    Sub(about)
                        texts = about.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray()
                        CType(about.AcceptButton, Button).PerformClick()
                    End Sub)

        Assert.Contains("Selvalix Ji - A Free K P Astro Utility", texts)
        Assert.Contains("V 1.0", texts)
        Assert.Contains("By Jyotish Acharya Syrodex Ji", texts)
    End Sub

    <Fact>
    Public Sub HiddenControlsTimingAspectsSixFoldAndNegativeList()
        Dim main = LoadChart()
        Ctl(Of ComboBox)(main, "ddlMatter").SelectedItem = "Marriage"

        ' btnTiming_Click is Private, so it is invoked directly; its common planets follow the
        ' checked cusps' significators.
        CallPrivate(main, "btnTiming_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Mo,Ma,Sa", Ctl(Of TextBox)(main, "txtCommonPlanets").Text)
        Ctl(Of CheckedListBox)(main, "chkLstCSL").SetItemChecked(10, False)
        ' Unchecking cusp 11 counts only after refresh, and drops Ma, which only cusp 11's row
        ' held.
        Ctl(Of Button)(main, "btnRefreshSignificators").PerformClick()
        CallPrivate(main, "btnTiming_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Mo,Sa", Ctl(Of TextBox)(main, "txtCommonPlanets").Text)
        Ctl(Of CheckedListBox)(main, "chkLstCSL").SetItemChecked(10, True)

        Ctl(Of ComboBox)(main, "ddlMD").SelectedItem = "Sa"
        Ctl(Of ComboBox)(main, "ddlAD").SelectedItem = "Mo"
        Assert.Equal("206", Ctl(Of Label)(main, "lblAspectResult1").Text)
        Assert.Equal("-18", Ctl(Of Label)(main, "lblAspectResult2").Text)

        ' Six-fold adds two columns to each significator row, and the negative check-list fills
        ' its own grid the same way.
        Ctl(Of CheckBox)(main, "chk6Fold").Checked = True
        Ctl(Of CheckedListBox)(main, "chkLstCSLNeg").SetItemChecked(5, True)
        Ctl(Of Button)(main, "btnRefreshSignificators").PerformClick()
        Assert.Equal({"2|Sa,||Sa||Mo,,|Mo,", "7|Mo,||Mo||Ma,,|Ma,", "11|||Ma|||Ra,"}, Rows(Ctl(Of DataGridView)(main, "dgSignificator")))
        Assert.Equal({"6|Ra,|Sa,Ra,,|Me|Mo,|Me,,|Ju,"}, Rows(Ctl(Of DataGridView)(main, "dgSignificatorNeg")))
    End Sub
End Class
