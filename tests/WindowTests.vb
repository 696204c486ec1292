''' <summary>
''' Opens each secondary window from its FrmMain button after LoadChart and checks what it shows or
''' writes. The windows read FrmMain's loaded tables, so grids here repeat sample-chart lookups such
''' as Ve 9,5,10. Modal save and confirm dialogs are answered through nested AnswerModal calls.
''' </summary>
Public Class WindowTests
    Inherits UiTest

    Private Shared Function Grid(f As Form, name As String) As String()
        Return Rows(Ctl(Of DataGridView)(f, name))
    End Function

    <Fact>
    Public Sub PasteFileSetHandsLinesToFrmMainAndSaveAppends()
        Dim main = LoadChart()
        Ctl(Of Button)(main, "btnPasteFile").PerformClick()
        Dim data = DefaultForm(Of ST.frmData)()
        Ctl(Of RichTextBox)(data, "txtData").Text = "Planet Positions" & vbLf & "Lagna 14 Cp 25' 30"""
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), "st-paste.txt")
        ' Existing text in the target file shows that Save appends rather than overwrites.
        IO.File.WriteAllText(saved, "before" & vbLf)

        AnswerModal(Sub() Ctl(Of Button)(data, "btnSave").PerformClick(),
                    Sub(dialog)
                        ' Fills the save dialog's file name box, found as the plain ComboBox with
                        ' empty text, then clicks Save; since the file exists, a confirmation box
                        ' follows and is accepted.
                        dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = saved
                        AnswerModal(Sub() dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick(),
                                    Sub(replace) CType(replace.AcceptButton, Button).PerformClick())
                    End Sub)
        ' The pasted text follows the old line with no separator or trailing newline added.
        Assert.Equal("before" & vbLf & "Planet Positions" & vbLf & "Lagna 14 Cp 25' 30""", IO.File.ReadAllText(saved))

        Ctl(Of Button)(data, "btnSet").PerformClick()
        ' Set splits the box on line feeds into FrmMain's ArrTotal and disposes frmData.
        Assert.Equal({"Planet Positions", "Lagna 14 Cp 25' 30"""}, main.ArrTotal)
        Assert.True(data.IsDisposed)
    End Sub

    <Fact>
    Public Sub CuspsGoOnACuspAndOnAPlanetAndSwitchTheGrid()
        Dim main = LoadChart()
        Ctl(Of Button)(main, "btnCusp").PerformClick()
        Dim cusps = DefaultForm(Of ST.Cusps)()
        Dim labels = Function() String.Join("|", {"lblCsl", "lblStarLord", "lblSubLord", "lblAspects"}.Select(Function(n) Ctl(Of Label)(cusps, n).Text))

        Ctl(Of ComboBox)(cusps, "ddlCSL").Text = "7"
        Ctl(Of Button)(cusps, "btnGo").PerformClick()
        Assert.Equal("Ve 9,5,10|Su 8,8|Ju 12,12,3|3", labels())
        Assert.Equal({"Cusp Sub Lord|Ve 9,5,10", "Star Lord of CSL|Su 8,8", "Sub Lord of CSL|Ju 12,12,3", "Aspects|3"}, Grid(cusps, "dgCuspDetails"))
        ' Co-ruler rows pair each lord with its lookup houses from dtLookUp.
        Assert.Equal({"Mo 7,7|Sa 2,1,2|Ve 9,5,10", "Me 8,6,9|Ra 6|Su 8,8", "Sa 2,1,2|Ke 12|Ju 12,12,3"}, Grid(cusps, "dgCuspCoRuler"))

        Ctl(Of ComboBox)(cusps, "ddlPlanet").Text = "Sa"
        Ctl(Of Button)(cusps, "btnGoPlanet").PerformClick()
        ' Sa's aspects 4,8,11 match the last column of its dtPlanet row.
        Assert.Equal("Sa 2,1,2|Ra 6|Ke 12|4,8,11", labels())

        Ctl(Of Button)(cusps, "btnLookup").PerformClick()
        ' Assert.Same shows the grid is bound to FrmMain's own table instance.
        Assert.Same(main.dtLookUp, Ctl(Of DataGridView)(cusps, "dgCusps").DataSource)
        Ctl(Of Button)(cusps, "btnCusps").PerformClick()
        Assert.Same(main.dtCusps, Ctl(Of DataGridView)(cusps, "dgCusps").DataSource)
    End Sub

    <Fact>
    Public Sub ThreeNHalfPromiseSignificatorsAndText()
        Dim main = LoadChart()
        Ctl(Of Button)(main, "btn3Nhalf").PerformClick()
        Dim three = DefaultForm(Of ST.ThreeNHalf)()

        Ctl(Of ComboBox)(three, "ddlCSL").SelectedIndex = 6
        ' Index 6 is cusp 7, as the text below confirms; rows with an empty second column are step
        ' headers.
        Assert.Equal({"Step - 1||", "CLS|Ve| + [,3,7], (9), 5,10", "Step - 2||", "Star Lord of CLS|Su|(8), 8", "Conj.|| - ; ",
                      "Step - 3||", "Sub Lord of CLS|Ju| + [,1,11], (12), 12,3", "Conj.|Ke,|Ke - (12), ;  - ; ",
                      "Aspect|Ma,Ra,Su,Me|Ma -  + [,5], (4), 4,11; Ra - (6), ; Su - (8), 8; Me - (8), 6,9; "}, Grid(three, "dgPromise"))

        Ctl(Of Button)(three, "btnText").PerformClick()
        Assert.StartsWith("7 cuspal sub lord is Ve." & vbNewLine, three.sText)
        Assert.Contains("Ve is in star of Su." & vbNewLine & "Su is placed in 8 house and lord of  8 house/s.", three.sText)
        ' The Description window's box equals sText, since its Load copies ThreeNHalf.sText.
        Assert.Equal(three.sText, Ctl(Of TextBox)(DefaultForm(Of ST.Description)(), "txtDescription").Text)
        Ctl(Of ComboBox)(three, "ddlCSL").SelectedIndex = 8
        Ctl(Of Button)(three, "btnText").PerformClick()
        Assert.Contains("Ke is in conjuntion with Ju." & vbNewLine & "Ju is placed in  12 house and lord of  12,3 house/s.", three.sText)

        Ctl(Of ComboBox)(three, "ddlCSLAsPlanet").SelectedItem = "Sa"
        ' Choosing Sa as the planet replaces the Sub Lord row with Ke's.
        Assert.Equal("Sub Lord of CLS|Ke|(12), ", Grid(three, "dgPromise")(6))

        Ctl(Of ComboBox)(three, "ddlMatter").SelectedItem = "Marriage"
        Ctl(Of Button)(three, "btnSignificator").PerformClick()
        ' The first five columns match FrmMain's Marriage rows.
        Assert.Equal({"2|Sa,||Sa||,,,,|,,,,,,Ma,Su,Me,,Ma,Su,Me,", "7|Mo,||Mo||,,,,|,,,,,,,,,", "11|||Ma||,,|,,,,Mo,"}, Grid(three, "dgSignificator"))
    End Sub

    <Fact>
    Public Sub CheckPromiseExtendedCuspsSignificatorsAndSummary()
        Dim main = LoadChart()
        Ctl(Of Button)(main, "btnChkPromise").PerformClick()
        Dim check = DefaultForm(Of ST.frmCheckPromise)()

        Assert.Equal("7th|Ve|9,5,10|Su|8,8|Ju|12,12,3|3", Grid(check, "dgCuspsExt")(6))
        ' Row 7 is cusp 8 and matches FrmMain's refreshed cusp 8 row plus one more column.
        Assert.Equal("8|Su,Me,|Me,Ve,,Mo,,|Su|Me,Ve,|Ra", Grid(check, "dgSignificator")(7))
        Assert.Equal({"Su|,9|,8,12", "Mo|,10|,6,7,8,9", "Ma|,5|,4,11,12", "Me|,2,12|,6,8,9", "Ju|,1,11|,3,12",
                      "Ve|,3,7|,5,8,9,10", "Sa|,4|,1,2,6", "Ra|,8|,6", "Ke|,6|,12"}, Grid(check, "dgPlanetsConsolidate"))

        Ctl(Of Button)(check, "btnSignificator").PerformClick()
        ' Its button fills a row for all twelve cusps.
        Assert.Equal(12, Grid(check, "dgSignificator").Length)
    End Sub

    <Fact>
    Public Sub CuspPredictionPredictionAndDashaOpen()
        Dim main = LoadChart()

        Ctl(Of Button)(main, "btnCuspPrediction").PerformClick()
        ' Each window is fetched as its default instance after the click, so these checks show the
        ' button opened that same instance.
        Assert.Same(main.dtCusps, Ctl(Of DataGridView)(DefaultForm(Of ST.CuspsPrediction)(), "dgCusps").DataSource)
        Ctl(Of Button)(main, "btnPrediction").PerformClick()
        Assert.True(DefaultForm(Of ST.Prediction)().Visible)
        Ctl(Of Button)(main, "btnDasha").PerformClick()
        Assert.True(DefaultForm(Of ST.Dasha)().Visible)
    End Sub
End Class
