''' <summary>
''' Builds a planet-by-planet summary of which houses each planet signifies and which cusps it rules
''' as sub lord, from copies of chart tables held by FrmMain. On load it copies the planet, star,
''' house and main tables so that columns added here never reach FrmMain's own tables, and it marks
''' same-sign conjunctions on the planet copy. It then builds an extended cusp table, fills dtSignfi
''' with one significator row per cusp, and reduces dtSignfi into dtPlanetConsolidate.
''' getSignificators must run before getConsolidateResult, because the consolidation only reads
''' dtSignfi's rows.
''' </summary>
Public Class frmCheckPromise

    Private dtbSTMain As DataTable
    Private _dtCusps As DataTable
    Private dsHouses As DataSet
    Private dtPlanetStar As DataTable
    Private dtPlanetRashi As DataTable
    Private dtSignfi As New DataTable


    Private Sub frmCheckPromise_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Copies are taken because calculateConjunction adds a Conj column; dgCusps below is bound
        ' straight to FrmMain.dtCusps, not to a copy.
        dtbSTMain = FrmMain.dtSTMain.Copy()
        dtPlanetRashi = FrmMain.dtPlanet.Copy()
        dsHouses = FrmMain.dsHouses.Copy()
        dtPlanetStar = FrmMain.dtStar.Copy()
        calculateConjunction(dtPlanetRashi)

        dgCusps.DataSource = FrmMain.dtCusps
        GetCuspsExt()
        dgCuspsExt.DataSource = _dtCusps

        getSignificators()
        getConsolidateResult()
    End Sub

    Private dtPlanetConsolidate As New DataTable

    ''' <summary>
    ''' Fills Conj for each row with the other rows sharing its column 2 value, skipping "La". Ra
    ''' and Ke list every such row; Su and Mo need a gap under 9; others need a gap under 7. The
    ''' test uses the row's own planet, so it can be one-sided: Su at 10 and Ma at 18 give Su "Ma,"
    ''' but Ma nothing.
    ''' </summary>
    Private Sub calculateConjunction(dtPlanetRashi As DataTable)
        Dim iDegree As Integer = 0
        Dim sConj As String = ""
        dtPlanetRashi.Columns.Add("Conj")
        For Each drb In dtPlanetRashi.Rows
            For Each dra In dtPlanetRashi.Rows
                If Not (drb(1) = "La" Or dra(1) = "La") Then
                    If Not (drb(1) = dra(1)) Then
                        If (drb(2) = dra(2)) Then
                            iDegree = drb(3) - dra(3)
                            If iDegree < 0 Then iDegree = iDegree * -1
                            If drb(1) = "Ra" Or drb(1) = "Ke" Then
                                sConj += dra(1) + ","
                            ElseIf (drb(1) = "Su" Or drb(1) = "Mo") And iDegree < 9 Then
                                sConj += dra(1) + ","
                            ElseIf (iDegree < 7) Then
                                sConj += dra(1) + ","
                            End If
                        End If
                    End If
                End If
            Next

            ' sConj is reset only after it is written, so it is always empty when the next outer
            ' row starts.
            If Len(sConj) > 0 Then
                drb("Conj") = sConj
                sConj = ""
            End If

        Next
    End Sub


    ''' <summary>
    ''' Each output row holds the cusp number, the sub lord name from cusp column 3, and columns 1–6
    ''' of that planet's dtbSTMain row. When no match is found, only the cusp number is filled.
    ''' </summary>
    Private Sub GetCuspsExt()
        Dim sPlanetName As String = ""
        Dim _drCusps As DataRow = Nothing
        Dim _drPl As DataRow = Nothing


        _dtCusps = New DataTable("Cusps")

        _dtCusps.Columns.Add("Cusp")
        _dtCusps.Columns.Add("CSL")
        _dtCusps.Columns.Add("CSL-Signify")
        _dtCusps.Columns.Add("StarLord")
        _dtCusps.Columns.Add("StarLord-Signify")
        _dtCusps.Columns.Add("SubLord")
        _dtCusps.Columns.Add("SubLord-Signify")
        _dtCusps.Columns.Add("Aspects")

        For Each row In FrmMain.dtCusps.Rows
            _drCusps = _dtCusps.NewRow()

            _drCusps(0) = row(0)
            sPlanetName = row(3) 'Didn't take Minutes column

            _drPl = GetPlanetDetails(sPlanetName)
            If Not _drPl Is Nothing Then
                _drCusps(1) = sPlanetName
                _drCusps(2) = _drPl(1)
                _drCusps(3) = _drPl(2)
                _drCusps(4) = _drPl(3)
                _drCusps(5) = _drPl(4)
                _drCusps(6) = _drPl(5)
                _drCusps(7) = _drPl(6)

            End If
            _dtCusps.Rows.Add(_drCusps)
        Next

    End Sub

    Private Function GetPlanetDetails(ByVal sPlanetName As String) As DataRow
        'Find planet naming pl and take details from t_sm

        Dim drs() As DataRow = Nothing
        Dim drReturn As DataRow

        ' Doubling single quotes keeps a name containing a quote from breaking the Select filter.
        ' Only the first match is returned.
        drs = dtbSTMain.Select("Pl='" + sPlanetName.Replace("'", "''") + "'")
        If drs.Length > 0 Then
            drReturn = drs(0)
        Else
            drReturn = Nothing
        End If
        GetPlanetDetails = drReturn
    End Function

    Private Sub btnSignificator_Click(sender As Object, e As EventArgs) Handles btnSignificator.Click
        getSignificators()
    End Sub

    ''' <summary>
    ''' Adds its columns on every call, so it is only run once, from Load.
    ''' </summary>
    Private Sub getConsolidateResult()
        Dim planets() As String = {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"}

        dtPlanetConsolidate.Columns.Add("Planet")
        dtPlanetConsolidate.Columns.Add("CLSs")
        dtPlanetConsolidate.Columns.Add("Houses")

        Dim dr As DataRow

        For Each pl In planets

            dr = dtPlanetConsolidate.NewRow
            dr(0) = pl
            dr(1) = getCLSs(pl, dtSignfi)
            dr(2) = getHouses(pl, dtSignfi)
            dtPlanetConsolidate.Rows.Add(dr)
        Next

        dgPlanetsConsolidate.DataSource = dtPlanetConsolidate
    End Sub
    ''' <summary>
    ''' Returns cusp numbers whose Occ, OccStar, Own or OwnStar text contains pl as a substring. The
    ''' result starts with a comma, e.g. ",1,7".
    ''' </summary>
    Private Function getHouses(ByVal pl As String, ByVal dt As DataTable) As String
        getHouses = ""
        For Each dr As DataRow In dt.Rows
            If dr(1).ToString.IndexOf(pl) > -1 Or dr(2).ToString.IndexOf(pl) > -1 Or dr(3).ToString.IndexOf(pl) > -1 Or dr(4).ToString.IndexOf(pl) > -1 Then
                getHouses = getHouses + "," + dr(0)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same as getHouses, but it only checks the CSL column, so it lists the cusps where pl is the
    ''' sub lord.
    ''' </summary>
    Private Function getCLSs(ByVal pl As String, ByVal dt As DataTable) As String
        getCLSs = ""
        For Each dr As DataRow In dt.Rows
            If dr(5).ToString.IndexOf(pl) > -1 Then
                getCLSs = getCLSs + "," + dr(0)
            End If
        Next
    End Function

    Private Sub getSignificators()
        ' The columns are created once, so a later button click only clears the rows and refills
        ' them.
        If dtSignfi.Columns.Count = 0 Then
            dtSignfi.Columns.Add("Cusp")
            dtSignfi.Columns.Add("Occ")
            dtSignfi.Columns.Add("OccStar")
            dtSignfi.Columns.Add("Own")
            dtSignfi.Columns.Add("OwnStar")
            dtSignfi.Columns.Add("CSL")
        End If
        dtSignfi.Rows.Clear()

        ' The checklist's item count sets how many cusps are processed; table i of dsHouses is
        ' taken as cusp i+1, so dsHouses needs at least that many tables.
        For i As Integer = 0 To chkLstCSL.Items.Count - 1
            CalculateSignificators(i + 1,
                                   dsHouses.Tables(i),
                                   dtSignfi)
        Next

        dgSignificator.DataSource = dtSignfi
    End Sub

    Private Function CalculateSignificators(ByVal iCusp As Integer,
                                            ByVal dt As DataTable,
                                            ByVal dtSignfi As DataTable) As DataTable


        Dim sOwn As String = ""
        Dim sOccupant As String = ""
        Dim sOccStar As String = ""

        Dim drSignfi As DataRow = dtSignfi.NewRow


        ' The owner comes from column 1 of the house table's first row, whatever that row's label
        ' is.
        sOwn = dt.Rows(0).Item(1)

        drSignfi(0) = iCusp
        drSignfi(3) = sOwn
        drSignfi(4) = GetPlanetsInStar(sOwn)

        For Each dr In dt.Rows
            ' Only rows labelled "Occupant" add to the occupant and occupant-star lists.
            If dr(0) = "Occupant" Then
                sOccupant += addCommaInLast(CStr(dr(1)))
                sOccStar += addCommaInLast(GetPlanetsInStar(CStr(dr(1))))
            End If
        Next

        drSignfi(1) = sOccupant
        drSignfi(2) = sOccStar

        ' Cusp n is read from row n-1 of FrmMain.dtCusps.
        drSignfi(5) = FrmMain.dtCusps.Rows(iCusp - 1).Item(3).ToString

        dtSignfi.Rows.Add(drSignfi)

        Return dtSignfi

    End Function
    ''' <summary>
    ''' A blank value is returned without a comma, so planets with an empty star list add nothing to
    ''' sOccStar.
    ''' </summary>
    Private Function addCommaInLast(ByVal vItem As String) As String
        If vItem.Trim.Length > 0 Then
            addCommaInLast = vItem + ","
        Else
            addCommaInLast = vItem
        End If
    End Function
    Private Function GetPlanetsConjuntion(sPlanets As String) As String
        GetPlanetsConjuntion = ""
        If sPlanets.Trim.Length > 0 Then
            Dim saPlanets() As String
            saPlanets = sPlanets.Split(","c)
            For Each p In saPlanets
                ' Each result is put in front of the running text, so the output comes in the
                ' reverse of the input order. The ",," replace below then drops the separators
                ' left by planets with no conjunction.
                GetPlanetsConjuntion = GetPlanetConj(p) + "," + GetPlanetsConjuntion

            Next
        End If
        If GetPlanetsConjuntion.Trim.Length > 0 Then GetPlanetsConjuntion = GetPlanetsConjuntion.Replace(",,", ",")
    End Function

    Private Function GetPlanetConj(sPlanetName As String) As String
        Dim drs() As DataRow = Nothing

        drs = dtPlanetRashi.Select("Pl='" + sPlanetName.Replace("'", "''") + "'")
        If drs.Length > 0 Then
            ' Rows where no conjunction was found still hold DBNull in Conj, because
            ' calculateConjunction writes only non-empty lists.
            If IsDBNull(drs(0)("Conj")) = False Then
                GetPlanetConj = CStr(drs(0)("Conj"))
            Else
                GetPlanetConj = ""
            End If
        Else
            GetPlanetConj = ""
        End If



    End Function

    Private Function GetPlanetsInStar(ByVal sPlanetName As String) As String

        'Find planets in star
        GetPlanetsInStar = ""
        ' Returns column 0 of every dtPlanetStar row whose Star equals the given name, each
        ' followed by a comma, or an empty string if no row matches.
        Dim drs() As DataRow = dtPlanetStar.Select("Star='" + sPlanetName.Replace("'", "''") + "'")
        For Each drPlanet In drs
            GetPlanetsInStar += drPlanet(0) + ","
        Next
    End Function
End Class
