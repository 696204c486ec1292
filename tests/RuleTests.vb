''' <summary>
''' Checks FrmMain's chart parser against the sample chart, and two Private string routines called
''' by reflection. PlanetRow joins the dtPlanet row whose Pl column matches, and throws an index
''' error if none does.
''' </summary>
Public Class RuleTests
    Inherits UiTest

    Private Shared Function PlanetRow(main As ST.FrmMain, pl As String) As String
        Return String.Join("|", main.dtPlanet.Select("Pl='" & pl & "'")(0).ItemArray)
    End Function

    <Fact>
    Public Sub ParserReadsFieldsAtTheirPositions()
        Dim main = LoadChart()

        ' 17065 is 9*1800 + 14*60 + 25: the sign, degree and minute before it, counted in minutes
        ' from the start of sign 1.
        Assert.Equal("1|La|10|14|25|17065|||", PlanetRow(main, "La"))
        Assert.StartsWith("9|Ra|3|8|12|4092|", PlanetRow(main, "Ra"))
        Assert.Equal({"Su|8,8", "Mo|7,7", "Ma|4,4,11", "Me|8,6,9", "Ju|12,12,3", "Ve|9,5,10", "Sa|2,1,2", "Ra|6", "Ke|12"},
                     main.dtLookUp.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub NodeWindowsTakePlanetsStrictlyWithinTwoDegrees()
        Dim chart = IO.Path.Combine(IO.Path.GetTempPath(), "st-nodes.txt")
        ' Ra sits at 8 Ge 12' and Ke at 8 Sg 12'; the edits put Mo 1°59' and Ma 1°18' from Ra, Ve
        ' exactly 2° away, and Ju 1°59' from Ke.
        IO.File.WriteAllText(chart, IO.File.ReadAllText(ChartPath).
                             Replace("Moon 22 Cn 40'", "Moon 06 Ge 13'").
                             Replace("Mars 03 Ar 15'", "Mars 09 Ge 30'").
                             Replace("Venus 05 Vi 20'", "Venus 10 Ge 12'").
                             Replace("Jupiter 12 Sg 30'", "Jupiter 10 Sg 11'"))

        Dim main = LoadChart(chart)

        Dim pls = main.dtSTMain.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
        ' Conjunct rows, prefixed C-, follow their node's row, so Ve at exactly 2° is left out.
        Assert.Equal({"C-Mo", "C-Ma"}, pls.Skip(pls.IndexOf("Ra")).TakeWhile(Function(p) p <> "Ke").Where(Function(p) p.StartsWith("C-")))
        Assert.Equal({"C-Ju"}, pls.Skip(pls.IndexOf("Ke")).Where(Function(p) p.StartsWith("C-")))
    End Sub

    <Fact>
    Public Sub AspectsWrapPastTheTwelfthSign()
        Dim main = LoadChart()

        ' Sa in sign 11 aspects 1,5,8 and Ke in sign 9 aspects 1,3,5, so sign numbers past 12 wrap
        ' round to 1.
        Assert.Equal("8|Sa|11|18|45|19125|1,5,8|Ma,Su,Me|4,8,11", PlanetRow(main, "Sa"))
        Assert.Equal("10|Ke|9|8|12|14892|1,3,5|Ma,Ra,Su,Me|4,6,8", PlanetRow(main, "Ke"))
    End Sub

    <Fact>
    Public Sub CommaRunsFoldAndEndCommasDrop()
        Dim main = DefaultForm(Of ST.FrmMain)()

        Assert.Equal("5,3", CallPrivate(main, "RemoveComma", ",5,,3,"))
        Assert.Equal("Ma,Ju", CallPrivate(main, "RemoveComma", ",,,,Ma,,,Ju,"))
        Assert.Equal("", CallPrivate(main, "RemoveComma", ""))
    End Sub

    <Fact>
    Public Sub PlacedOwnerSplitsPlanetDetails()
        Dim three = DefaultForm(Of ST.ThreeNHalf)()
        Dim parse = Function(s As String) CType(CallPrivate(three, "GetPlanetPlaced_Owner", s), String())

        Dim plain = parse("(5), 2,7")
        Assert.Null(plain(0))
        Assert.Equal("5", plain(1))
        Assert.Equal("2,7", plain(2).Trim())

        ' A bracketed list before the placement lands in element 0; a bare name goes to element 2
        ' of four.
        Dim untenanted = parse(" + [,2,7], (5), 2,7")
        Assert.Equal("2,7", untenanted(0))
        Assert.Equal("5", untenanted(1).Trim())
        Assert.Equal("2,7", untenanted(2).Trim())

        Assert.Equal({Nothing, Nothing, "Ke", Nothing}, parse("Ke"))
    End Sub
End Class
