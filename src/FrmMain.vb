' Reads a chart text file chosen by the user into a line array, cuts out fixed blocks of lines
' found by marker text (Lagna, Body/Cusp, 1st house, House), and turns them into DataTables of
' planet positions, stars and subs, cusps, houses and significations. LoadDataFromFile drives the
' whole load in a fixed order, because each builder reads tables made by earlier ones: dtPlanet
' with its Ra and Ke lists must exist before dtSTMain is laid out, and dtSTemp before the cusp and
' house tables. All state lives in form fields shared by these methods, including counters such as
' iCntPl and iCntStar that several loaders reuse. After a load, list and drop-down handlers
' rebuild the significator grids, promise steps and degree differences from those tables, and
' btnExport passes dtSTMain and dtMain to ExcelConvertor.
Imports System.Text
Imports System.Text.RegularExpressions


Public Class FrmMain

    Public _Numbers_Present(11) As Integer
    ''' <summary>
    ''' Holds one flag per entry of _Planets, at the same index.
    ''' </summary>
    Public _Planets_Present(8) As Integer
    Public _Planets() As String = {"Su", "Mo", "Ma", "Me", "Ju", "Ve", "Sa", "Ra", "Ke"}

    ''' <summary>
    ''' Each line of the loaded file in file order; with 131 slots, a longer file raises an index
    ''' error in LoadFile. The marker scans call IndexOf on entries, so they need to find their
    ''' block before reaching a slot that was never filled.
    ''' </summary>
    Public ArrTotal(130) As String
    ''' <summary>
    ''' Ten lines starting at the first line containing Lagna; that first line becomes row 0 of
    ''' dtPlanet.
    ''' </summary>
    Dim ArrPlInfo(9) As String
    ''' <summary>
    ''' Twelve house lines in slots 0 to 11, each taken two lines below a line scanned after the
    ''' House marker; slot 12 stays Nothing.
    ''' </summary>
    Dim ArrHouseInfo(12) As String
    ''' <summary>
    ''' Ten lines taken two below each line from the Body/Cusp marker on; GetStarInDT skips slot 0.
    ''' </summary>
    Dim ArrStarInfo(9) As String
    ''' <summary>
    ''' Twelve lines starting at the first line containing 1st house, one per cusp in order.
    ''' </summary>
    Dim ArrCuspInfo(12) As String
    ''' <summary>
    ''' dtPlanet has one row per ArrPlInfo line with sign number (column Ra), degrees, minutes,
    ''' total minutes and aspect strings; dtPlanetShow holds its rows after row 0 with sign, star
    ''' and sub lords.
    ''' </summary>
    Public dtPlanet, dtPlanetShow As DataTable
    Dim dtPromise As DataTable
    ''' <summary>
    ''' dtblCusps is the copy of dtCusps that ddlCSL reads; dtFinal is the per-planet summary
    ''' GetPlanetDetails reads.
    ''' </summary>
    Dim dtblCusps, dtFinal As DataTable
    Dim dtblLookup As DataTable
    Dim dtPlanetStar As DataTable

    ''' <summary>
    ''' One row per house: number, sign code, occupant text and sign lord.
    ''' </summary>
    Dim dtSTemp As DataTable
    ''' <summary>
    ''' One row per planet plus the Ra and Ke aspect, conjunction and T- rows, with signify, star,
    ''' sub and aspect columns.
    ''' </summary>
    Public dtSTMain As DataTable
    Dim dtMain As DataTable
    Public dtStar, dtCusps, dtLookUp, dtAspect As DataTable

    ''' <summary>
    ''' One table per cusp named Cusp N, added in cusp order, so Tables(i) is cusp i + 1.
    ''' </summary>
    Public dsHouses As DataSet
    Dim dtHouse1, dtHouse2, dtHouse3, dtRa, dtKe, dtPlanetRashi As DataTable
    ''' <summary>
    ''' iCntPl first serves as LoadFile's write index into ArrTotal and is then reset and reused by
    ''' LoadPlanetsInfo; iCntStar is used by LoadStarInfo and reset again in FillSignificatorTable.
    ''' </summary>
    Dim iCnt, iCntPl, iCntHouse, iCntStar As Integer

    ''' <summary>
    ''' Comma lists built by GetSignificatorsofRahuKetu and passed only to the first Convert call in
    ''' btnExport.
    ''' </summary>
    Dim R_Significator As String = String.Empty
    Dim K_Significator As String = String.Empty

    ''' <summary>
    ''' Positive significator table read by btnTiming; until getSignificators runs it has no columns
    ''' or rows.
    ''' </summary>
    Public dtSignfi As New DataTable

    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' LoadFile and btnExport both take the path from TextBox1, so it must be set before
        ' loading.
        TextBox1.Text = OpenFileDialog1.FileName

        LoadDataFromFile()
    End Sub
    ''' <summary>
    ''' Runs the whole load for the path in TextBox1 and binds the grids; each step reads tables
    ''' built by earlier ones, so the order below is fixed.
    ''' </summary>
    Private Sub LoadDataFromFile()
        ' Only these single slots are cleared; iCntPl, zeroed below, is LoadFile's write index, so
        ' the new file fills ArrTotal from slot 0.
        ArrTotal(100) = Nothing
        ArrPlInfo(9) = Nothing
        ArrHouseInfo(12) = Nothing
        ArrStarInfo(9) = Nothing

        dtSTemp = Nothing
        dtSTMain = Nothing
        dtStar = Nothing
        dtLookUp = Nothing
        dtCusps = Nothing
        iCntPl = 0
        iCntHouse = 0
        iCntStar = 0

        ' LoadFile builds dtPlanet, dtSTemp, dtSTMain, dtStar, dtCusps and dtLookUp;
        ' CreateHouseTables needs dtSTemp and the filled dtSTMain, so it has to follow.
        LoadFile()
        CreateHouseTables()

        ' Fixed indexes 1, 6 and 10 show the tables for cusps 2, 7 and 11, so at least eleven
        ' house tables must exist or the binding throws.
        DataGridView1.DataSource = dtSTMain
        DataGridView2.DataSource = dsHouses.Tables(1)
        DataGridView3.DataSource = dsHouses.Tables(6)
        DataGridView4.DataSource = dsHouses.Tables(10)

        ' CopyAll needs dsHouses; PrepareDataTableForPlanets needs dtPlanet and dtStar with
        ' planets in matching order.
        CopyAll()
        PrepareDataTableForPlanets()
        dgCusps.DataSource = dtCusps
        dgPlanets.DataSource = dtPlanetShow
        ' The significator and ownership lookups read these copies, dtPlanetStar and dtblLookup,
        ' not the originals.
        dtPlanetStar = dtStar.Copy

        dtblLookup = dtLookUp.Copy

        ' Recreated empty on every load; CalculatePromise fills it.
        dtPromise = New DataTable
        dtPromise.Columns.Add("Step")
        dtPromise.Columns.Add("Lord")
        dtPromise.Columns.Add("Planet")
        dtPromise.Columns.Add("Details")

        ' LoadFinalDataTable reads dtblLookup, dtPlanetShow and dtCusps, so it must come after the
        ' copies and PrepareDataTableForPlanets.
        LoadFinalDataTable()

        ' The ddlCSL handler reads the Sub column (index 3) of this copy by the selected index.
        dtblCusps = dtCusps.Copy
    End Sub

    ''' <summary>
    ''' Builds one dtFinal row per dtPlanetShow planet: CSLs lists the cusps whose sub is that
    ''' planet, and Occp and Owner split the planet's lookup Signify string. GetPlanetDetails later
    ''' reads Occp and Owner for the promise grid.
    ''' </summary>
    Private Sub LoadFinalDataTable()
        Dim dr As DataRow = Nothing
        Dim sCLS As String = ""

        dtFinal = New DataTable
        dtFinal.Columns.Add("Planet")
        dtFinal.Columns.Add("Retro") 'Retrograde
        dtFinal.Columns.Add("Untent") 'Untenanted 
        dtFinal.Columns.Add("CSLs") 'Cusps
        dtFinal.Columns.Add("Occp") 'Occupied
        dtFinal.Columns.Add("Owner") 'Owner

        ' dtPlanet has one more row (the Lagna line) than dtPlanetShow, so Count - 2 is
        ' dtPlanetShow's last index: with 10 rows, i runs 0 to 8 over nine planets.
        For i = 0 To dtPlanet.Rows.Count - 2
            dr = dtFinal.NewRow
            dr(0) = dtPlanetShow.Rows(i)(0)
            ' Retro is written empty and Untent is not set.
            dr(1) = ""
            sCLS = GetCLSs(dtPlanetShow.Rows(i)(0))
            Dim sTemp As String = ""
            ' When no cusp has this planet as sub, the cusps whose star is the planet's star lord
            ' (column 2, StL) are used, marked with a slash: star lord Ke as star of cusps 3 and 9
            ' gives "/,3,9".
            If String.IsNullOrEmpty(sCLS) Then
                sTemp = GetCLStars(dtPlanetShow.Rows(i)(2))
                If Len(sTemp) > 0 Then
                    sCLS = "/" & sTemp
                End If
            End If
            dr(3) = sCLS
            dr(4) = GetPlanetPlacement(dtPlanetShow.Rows(i)(0))
            dr(5) = GetPlanetOwnerShip(dtPlanetShow.Rows(i)(0))
            dtFinal.Rows.Add(dr)
        Next
    End Sub

    ''' <summary>
    ''' Returns the part of the planet's Signify string after its first comma field: "7,1,8" has
    ''' first field "7", so Substring(2) gives "1,8". A one-field value such as "7", or a planet
    ''' with no lookup row, gives an empty string.
    ''' </summary>
    Private Function GetPlanetOwnerShip(sPlanetName As String) As String
        Dim drArray() As DataRow = Nothing
        Dim sSingnificators, sNBHS, sOwner As String
        sSingnificators = ""
        sNBHS = ""
        sOwner = ""

        Dim arr() As String = Nothing
        drArray = dtblLookup.Select("Pl='" & sPlanetName & "'")
        If drArray.Length > 0 Then
            arr = drArray(0)(1).ToString.Split(",")
            If arr.Length > 0 Then
                sSingnificators = arr(0)
                sNBHS = CType(drArray(0)(1), String)
                If sNBHS.Length > sSingnificators.Length Then
                    sOwner = sNBHS.Substring(sSingnificators.Length + 1)
                End If
            End If
        Else
            Return ""
        End If

        Return sOwner
    End Function

    ''' <summary>
    ''' First comma field of the Signify string, which FillSignificatorTable sets to the house the
    ''' planet occupies; "7,1,8" yields "7".
    ''' </summary>
    Private Function GetPlanetPlacement(sPlanetName As String) As String
        Dim drArray() As DataRow = Nothing
        Dim sSingnificators As String = ""
        Dim Sigs() As String = Nothing

        drArray = dtblLookup.Select("Pl='" & sPlanetName & "'")
        If drArray.Length > 0 Then

            Sigs = drArray(0)(1).ToString.Split(",")
            If Sigs.Length > 0 Then
                sSingnificators = Sigs(0)

            End If

            Return sSingnificators
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Joins the Cusp labels of all dtCusps rows whose Sub equals the planet, stripping st, nd, rd
    ''' and th, so "2nd" and "7th" give ",2,7" with a leading comma; no match gives an empty string.
    ''' </summary>
    Private Function GetCLSs(sPlanetName As String) As String
        Dim drArray() As DataRow = Nothing
        Dim sCLSs As String = ""
        drArray = dtCusps.Select("Sub='" & sPlanetName & "'")
        If drArray.Length > 0 Then

            For i = 0 To drArray.Length - 1
                sCLSs = sCLSs + "," + drArray(i)(0).ToString.Replace("st", "").Replace("nd", "").Replace("rd", "").Replace("th", "")
            Next i
            Return sCLSs
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Same as GetCLSs but matches the Star column instead of Sub.
    ''' </summary>
    Private Function GetCLStars(sPlanetName As String) As String
        Dim drArray() As DataRow = Nothing
        Dim sCLSs As String = ""
        drArray = dtCusps.Select("Star='" & sPlanetName & "'")
        If drArray.Length > 0 Then

            For i = 0 To drArray.Length - 1
                sCLSs = sCLSs + "," + drArray(i)(0).ToString.Replace("st", "").Replace("nd", "").Replace("rd", "").Replace("th", "")
            Next i
            Return sCLSs
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Row i of dtPlanet (from 1, skipping the Lagna row) is paired with row i - 1 of dtStar, so
    ''' both must list the planets in the same file order.
    ''' </summary>
    Private Sub PrepareDataTableForPlanets()
        Dim drow As DataRow = Nothing

        dtPlanetShow = New DataTable
        dtPlanetShow.Columns.Add("Planet")
        dtPlanetShow.Columns.Add("SgL")
        dtPlanetShow.Columns.Add("StL")
        dtPlanetShow.Columns.Add("SbL")

        dtPlanetRashi = dtPlanet.Copy

        For i = 1 To dtPlanetRashi.Rows.Count - 1
            drow = dtPlanetShow.NewRow
            drow(0) = dtPlanetRashi.Rows(i)(1)
            ' Column 2 of dtPlanet is the sign number; 5, for example, maps to Su through
            ' GetLordFromSignNo.
            drow(1) = GetLordFromSignNo(CType(dtPlanetRashi.Rows(i)(2), Integer))
            drow(2) = dtStar.Rows(i - 1)(1)
            drow(3) = dtStar.Rows(i - 1)(2)
            dtPlanetShow.Rows.Add(drow)
        Next
    End Sub

    ''' <summary>
    ''' Sign numbers 1 to 12 index the twelve lords, so 10 gives sSigns(9) = "Sa". A 0, which
    ''' GetSignValue returns for an unknown code, or anything above 12 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Function GetLordFromSignNo(iSNo As Integer) As String
        Dim sSigns() As String = "Ma,Ve,Me,Mo,Su,Me,Ve,Ma,Ju,Sa,Sa,Ju".Split(",")
        Return sSigns(iSNo - 1)
    End Function

    ''' <summary>
    ''' Output paths derive from TextBox1, so a file must have been loaded: chart.txt gives
    ''' chart-ST.doc for dtSTMain and chart-Cusps.doc for dtMain. Only the first call receives the
    ''' Ra and Ke significator strings.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim myConvertor As ExcelConvertor

        myConvertor = New ExcelConvertor
        myConvertor.ShowExcelTableBorder = True

        myConvertor.Convert(dtSTMain, ChangePath(TextBox1.Text, "ST"), R_Significator, K_Significator, True)
        myConvertor.Convert(dtMain, ChangePath(TextBox1.Text, "Cusps"), "", "", False)


    End Sub
    ''' <summary>
    ''' Builds dtRa and dtKe: CN rows for planets within 120 total minutes of Ra or Ke, then AP rows
    ''' around the first planet whose PlAs names Ra or Ke. It runs inside LoadPlanetsInfo after
    ''' dtPlanet is filled and before CreateMainSignificatorTable reads these tables.
    ''' </summary>
    Private Sub CalculateRK()

        Dim drArray() As DataRow = Nothing
        Dim drow As DataRow = Nothing
        Dim dVal As Double = 0.0#
        dtRa = New DataTable("Ra")
        dtRa.Columns.Add("Act") ' CN - Conjunct, AP - Aspect
        dtRa.Columns.Add("Pl")

        dtKe = New DataTable("Ke")
        dtKe.Columns.Add("Act") ' CN - Conjunct, AP - Aspect
        dtKe.Columns.Add("Pl")

        drArray = dtPlanet.Select("Pl='Ra'")
        If drArray.Length > 0 Then
            dVal = drArray(0)("TotalMins")

            ' Both bounds are strict: with Ra at 8123 minutes, rows strictly between 8003 and 8243
            ' are kept, so a planet at 8200 counts and one at 8243 does not; the Ra row itself is
            ' skipped by name below.
            drArray = dtPlanet.Select("TotalMins > " & dVal - 120 & " and TotalMins < " & dVal + 120)
            For i = 0 To drArray.Length - 1
                If Not drArray(i)("Pl") = "Ra" Then
                    drow = dtRa.NewRow
                    drow(0) = "CN"
                    drow(1) = drArray(i)("Pl")
                    dtRa.Rows.Add(drow)
                End If
            Next i
        End If

        drArray = dtPlanet.Select("Pl='Ke'")
        If drArray.Length > 0 Then
            dVal = drArray(0)("TotalMins")

            drArray = dtPlanet.Select("TotalMins > " & dVal - 120 & " and TotalMins < " & dVal + 120)
            For i = 0 To drArray.Length - 1
                If Not drArray(i)("Pl") = "Ke" Then
                    drow = dtKe.NewRow
                    drow(0) = "CN"
                    drow(1) = drArray(i)("Pl")
                    dtKe.Rows.Add(drow)
                End If
            Next i
        End If


        ' CalculateAspects must run at this point: the AP passes below search PlAs, which it
        ' fills.
        CalculateAspects()

        ' Only the first row whose PlAs contains Ra is used; every planet within 120 minutes of
        ' that row, the row itself included, becomes an AP entry, with any Ke row skipped.
        drArray = dtPlanet.Select("PlAs like '%Ra%'")
        If drArray.Length > 0 Then
            dVal = drArray(0)("TotalMins")

            drArray = dtPlanet.Select("TotalMins > " & dVal - 120 & " and TotalMins < " & dVal + 120)
            For i = 0 To drArray.Length - 1
                If Not drArray(i)("Pl") = "Ke" Then
                    drow = dtRa.NewRow
                    drow(0) = "AP"
                    drow(1) = drArray(i)("Pl")
                    dtRa.Rows.Add(drow)
                End If
            Next i
        End If


        ' Mirror of the Ra pass for Ke, skipping Ra rows instead.
        drArray = dtPlanet.Select("PlAs like '%Ke%'")
        If drArray.Length > 0 Then
            dVal = drArray(0)("TotalMins")

            drArray = dtPlanet.Select("TotalMins > " & dVal - 120 & " and TotalMins < " & dVal + 120)
            For i = 0 To drArray.Length - 1
                If Not drArray(i)("Pl") = "Ra" Then
                    drow = dtKe.NewRow
                    drow(0) = "AP"
                    drow(1) = drArray(i)("Pl")
                    dtKe.Rows.Add(drow)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both significator grids from dsHouses: one row per cusp checked in chkLstCSL goes
    ''' to the dtSignfi field, and one per cusp checked in chkLstCSLNeg to a local table. Only
    ''' dtSignfi stays reachable afterwards, and it is what btnTiming reads.
    ''' </summary>
    Private Sub getSignificators()
        If dsHouses Is Nothing Then Exit Sub
        dtSignfi = New DataTable
        dtSignfi.Columns.Add("Cusp")
        dtSignfi.Columns.Add("Occ")
        dtSignfi.Columns.Add("OccStar")
        dtSignfi.Columns.Add("Own")
        dtSignfi.Columns.Add("OwnStar")
        ' OccSub and OwnSub exist only when chk6Fold is checked, and CalculateSignificators writes
        ' columns 5 and 6 only under the same check, so the two must stay in step.
        If chk6Fold.Checked Then
            dtSignfi.Columns.Add("OccSub")
            dtSignfi.Columns.Add("OwnSub")
        End If
        For i = 0 To chkLstCSL.Items.Count - 1
            If chkLstCSL.GetItemChecked(i) Then
                ' Item i is cusp i + 1, which is dsHouses.Tables(i); before a file is loaded
                ' there is none, and the check above leaves the grids as they are.
                CalculateSignificators(i + 1, dsHouses.Tables(i), dtSignfi)
            End If
        Next
        dgSignificator.DataSource = dtSignfi

        Dim dtSignfiN As New DataTable
        dtSignfiN.Columns.Add("Cusp")
        dtSignfiN.Columns.Add("Occ")
        dtSignfiN.Columns.Add("OccStar")
        dtSignfiN.Columns.Add("Own")
        dtSignfiN.Columns.Add("OwnStar")
        If chk6Fold.Checked Then
            dtSignfiN.Columns.Add("OccSub")
            dtSignfiN.Columns.Add("OwnSub")
        End If

        ' Same cusp-index mapping as the positive list, so chkLstCSLNeg also needs its items in
        ' cusp order 1 to 12.
        For i = 0 To chkLstCSLNeg.Items.Count - 1
            If chkLstCSLNeg.GetItemChecked(i) Then
                CalculateSignificators(i + 1, dsHouses.Tables(i), dtSignfiN)
            End If
        Next
        dgSignificatorNeg.DataSource = dtSignfiN
    End Sub

    ''' <summary>
    ''' Lists every planet in dtPlanetStar whose star lord is the given planet, each followed by a
    ''' comma, such as "Mo,Sa,"; no match gives an empty string.
    ''' </summary>
    Private Function GetPlanetsInStar(sPlanetName As String) As String
        Dim sPlanets As String = ""

        For Each dr As DataRow In dtPlanetStar.Select("Star='" & sPlanetName & "'")
            sPlanets += dr(0) + ","
        Next dr

        Return sPlanets
    End Function

    ''' <summary>
    ''' Same as GetPlanetsInStar but matches planets by their sub lord.
    ''' </summary>
    Private Function GetPlanetsInSub(sPlanetName As String) As String
        Dim sPlanets As String = ""

        For Each dr As DataRow In dtPlanetStar.Select("Sub='" & sPlanetName & "'")
            sPlanets += dr(0) + ","
        Next dr

        Return sPlanets
    End Function

    ''' <summary>
    ''' Appends one row for cusp iCusp built from its house table dt: Own is the planet in row 0,
    ''' Occ the Occupant rows, and the Star columns the planets standing in their stars. The
    ''' parameter dtSignfi hides the field of that name, so rows go to whatever table the caller
    ''' passes; the return value is that same table.
    ''' </summary>
    Private Function CalculateSignificators(iCusp As Integer, dt As DataTable, dtSignfi As DataTable) As DataTable
        Dim temp, sbOccp, sbStar, sbSub As String
        temp = ""
        sbOccp = ""
        sbStar = ""
        sbSub = ""


        Dim drow As DataRow = dtSignfi.NewRow

        ' Row 0 of every house table is the Owner row that PrepareHouseTables writes first.
        temp = CType(dt.Rows(0)(1), String)
        drow(0) = iCusp
        drow(3) = temp
        drow(4) = GetPlanetsInStar(temp)

        ' Only Occupant rows count; the Pls rows PrepareHouseTables adds are not used here.
        ' Occupants Ju and Sa give Occ "Ju,Sa,".
        For Each drTemp In dt.Rows
            If drTemp(0) = "Occupant" Then
                sbOccp += addCommaInLast(drTemp(1))
                sbStar += addCommaInLast(GetPlanetsInStar(CType(drTemp(1), String)))
            End If

        Next
        drow(1) = sbOccp
        drow(2) = sbStar
        If chk6Fold.Checked Then
            For Each drTemp In dt.Rows
                If drTemp(0) = "Occupant" Then
                    sbSub += addCommaInLast(GetPlanetsInSub(CType(drTemp(1), String)))
                End If
            Next
            drow(5) = sbSub
            drow(6) = GetPlanetsInSub(temp)
        End If

        dtSignfi.Rows.Add(drow)

        Return dtSignfi

    End Function

    ''' <summary>
    ''' Adds a trailing comma only to non-blank text, so an occupant whose star holds no planets
    ''' adds nothing instead of a stray comma.
    ''' </summary>
    Private Function addCommaInLast(vItem As String) As String
        Dim sTemp As String = ""
        If vItem.Trim.Length > 0 Then
            sTemp = vItem & ","
        Else
            sTemp = vItem
        End If
        Return sTemp
    End Function

    ''' <summary>
    ''' Each matter resets chkLstCSL to twelve items in cusp order with a preset group checked, and
    ''' picks a cusp in ddlCSL by zero-based index (6 is cusp 7), which raises
    ''' ddlCSL_SelectedIndexChanged when the index changes. A matter not listed leaves the list
    ''' empty; getSignificators then rebuilds the grids.
    ''' </summary>
    Private Sub ddlMatter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlMatter.SelectedIndexChanged

        chkLstCSL.Items.Clear()

        If ddlMatter.SelectedItem = "Marriage" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Checked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Unchecked)
            chkLstCSL.Items.Add("7", CheckState.Checked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Unchecked)
            chkLstCSL.Items.Add("10", CheckState.Unchecked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 6
        ElseIf ddlMatter.SelectedItem = "Child" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Checked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Checked)
            chkLstCSL.Items.Add("6", CheckState.Unchecked)
            chkLstCSL.Items.Add("7", CheckState.Unchecked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Unchecked)
            chkLstCSL.Items.Add("10", CheckState.Unchecked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 4
        ElseIf ddlMatter.SelectedItem = "Job" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Checked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Checked)
            chkLstCSL.Items.Add("7", CheckState.Unchecked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Unchecked)
            chkLstCSL.Items.Add("10", CheckState.Checked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 5
        ElseIf ddlMatter.SelectedItem = "Business" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Checked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Unchecked)
            chkLstCSL.Items.Add("7", CheckState.Checked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Unchecked)
            chkLstCSL.Items.Add("10", CheckState.Checked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 6
        ElseIf ddlMatter.SelectedItem = "Foreign Travel" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Unchecked)
            chkLstCSL.Items.Add("3", CheckState.Checked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Unchecked)
            chkLstCSL.Items.Add("7", CheckState.Unchecked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Checked)
            chkLstCSL.Items.Add("10", CheckState.Unchecked)
            chkLstCSL.Items.Add("11", CheckState.Unchecked)
            chkLstCSL.Items.Add("12", CheckState.Checked)
            ddlCSL.SelectedIndex = 11
        ElseIf ddlMatter.SelectedItem = "Education" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Unchecked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Checked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Unchecked)
            chkLstCSL.Items.Add("7", CheckState.Unchecked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Checked)
            chkLstCSL.Items.Add("10", CheckState.Unchecked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 3
        ElseIf ddlMatter.SelectedItem = "Court Case" Then
            chkLstCSL.Items.Add("1", CheckState.Unchecked)
            chkLstCSL.Items.Add("2", CheckState.Unchecked)
            chkLstCSL.Items.Add("3", CheckState.Unchecked)
            chkLstCSL.Items.Add("4", CheckState.Unchecked)
            chkLstCSL.Items.Add("5", CheckState.Unchecked)
            chkLstCSL.Items.Add("6", CheckState.Checked)
            chkLstCSL.Items.Add("7", CheckState.Unchecked)
            chkLstCSL.Items.Add("8", CheckState.Unchecked)
            chkLstCSL.Items.Add("9", CheckState.Unchecked)
            chkLstCSL.Items.Add("10", CheckState.Checked)
            chkLstCSL.Items.Add("11", CheckState.Checked)
            chkLstCSL.Items.Add("12", CheckState.Unchecked)
            ddlCSL.SelectedIndex = 5
        End If

        getSignificators()
    End Sub

    ''' <summary>
    ''' For each planet row after row 0, adds per-name sign offsets to the planet's sign.
    ''' AspectOnRashi receives the signs reached, AspectOnCusp those signs counted from row 0's
    ''' sign, and PlAs the names of planets in the signs reached, via WriteAspects. Example: Ma in
    ''' sign 10 with row 0 in sign 4 reaches 1, 4 and 5, giving AspectOnRashi "1,4,5" and
    ''' AspectOnCusp "10,1,2".
    ''' </summary>
    Private Sub CalculateAspects()
        ' This Calculations are in Rashi
        Dim Lagan_Rashi As Integer = 0
        Dim Pl_Rashi As Integer = 0
        Dim Pl_Aspect As Integer = 0
        Dim Pl_Name As String = ""
        Dim sAspects As String = ""
        Dim sAspectOnCusp As String = ""


        If dtPlanet.Rows.Count > 0 Then
            ' Row 0 is the Lagna line; its sign number is the reference for cusp counting.
            Lagan_Rashi = CType(dtPlanet.Rows(0)("Ra"), Integer)
        End If

        For i = 1 To dtPlanet.Rows.Count - 1
            Pl_Rashi = CType(dtPlanet.Rows(i)("Ra"), Integer)
            Pl_Name = CType(dtPlanet.Rows(i)("Pl"), String)

            If Pl_Name = "Su" Or Pl_Name = "Mo" Or Pl_Name = "Me" Or Pl_Name = "Ve" Then
                Pl_Aspect = CalculateAspect(Pl_Rashi, 6, i)
                sAspects = CType(Pl_Aspect, String)
                sAspectOnCusp = CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)
            End If

            If Pl_Name = "Ma" Then
                Pl_Aspect = CalculateAspect(Pl_Rashi, 3, i)
                sAspects = CType(Pl_Aspect, String)
                sAspectOnCusp = CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 6, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 7, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

            End If
            If Pl_Name = "Ju" Or Pl_Name = "Ra" Or Pl_Name = "Ke" Then
                Pl_Aspect = CalculateAspect(Pl_Rashi, 4, i)
                sAspects = CType(Pl_Aspect, String)
                sAspectOnCusp = CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 6, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 8, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

            End If
            If Pl_Name = "Sa" Then
                Pl_Aspect = CalculateAspect(Pl_Rashi, 2, i)
                sAspects = CType(Pl_Aspect, String)
                sAspectOnCusp = CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 6, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

                Pl_Aspect = CalculateAspect(Pl_Rashi, 9, i)
                sAspects = sAspects + "," & CType(Pl_Aspect, String)
                sAspectOnCusp = sAspectOnCusp + "," & CType(CalculateAspectOnCusp(Pl_Aspect, i, Lagan_Rashi), String)

            End If

            ' Assigned after all calls for this row, so AspectOnCusp ends as the list of cusp
            ' numbers built in this loop.
            dtPlanet.Rows(i)("AspectOnRashi") = sAspects
            dtPlanet.Rows(i)("AspectOnCusp") = sAspectOnCusp

        Next

    End Sub

    ''' <summary>
    ''' Adds the offset and wraps once past 12: sign 9 plus 7 gives 16, stored as 4. Results stay in
    ''' 1 to 12 while iSign does, since offsets are at most 9. Also records the planets in the
    ''' reached sign in PlAs of row RowNo.
    ''' </summary>
    Private Function CalculateAspect(iSign As Integer, iAspect As Integer, RowNo As Integer) As Integer
        Dim Aspect_Sign As Integer
        Aspect_Sign = iSign + iAspect
        If Aspect_Sign > 12 Then
            Aspect_Sign = Aspect_Sign - 12
        End If

        WriteAspects(RowNo, Aspect_Sign)

        Return Aspect_Sign
    End Function

    ''' <summary>
    ''' Counts iSign from Lagan_Rashi as position 1: sign 5 with Lagan_Rashi 4 gives 5 - 3 + 12 =
    ''' 14, wrapped to 2. Adding 12 keeps the result positive when iSign is below Lagan_Rashi.
    ''' </summary>
    Private Function CalculateAspectOnCusp(iSign As Integer, RowNo As Integer, Lagan_Rashi As Integer) As Integer
        CalculateAspectOnCusp = 0
        Dim Aspect_Sign As Integer
        Aspect_Sign = iSign - (Lagan_Rashi - 1) + 12
        If Aspect_Sign > 12 Then
            Aspect_Sign = Aspect_Sign - 12
        End If

        WriteAspectsOnCusp(RowNo, Aspect_Sign)

        Return Aspect_Sign
    End Function

    ''' <summary>
    ''' Appends to AspectOnCusp of row RowNo the names of planets whose sign number equals
    ''' Pl_Aspect, then tidies commas and strips La the same way WriteAspects does for PlAs.
    ''' </summary>
    Private Sub WriteAspectsOnCusp(RowNo As Integer, Pl_Aspect As Integer)
        Dim sAspects As String
        Dim iLen As Integer = 0
        sAspects = ""

        For Each drRaAspect As DataRow In dtPlanet.Select("Ra='" & Pl_Aspect & "'")
            sAspects = sAspects & "," & drRaAspect("Pl")
        Next drRaAspect

        dtPlanet.Rows(RowNo)("AspectOnCusp") = dtPlanet.Rows(RowNo)("AspectOnCusp") & "," & sAspects

        dtPlanet.Rows(RowNo)("AspectOnCusp") = dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Replace(",,,,,", ",").Replace(",,,,", ",").Replace(",,", ",")
        dtPlanet.Rows(RowNo)("AspectOnCusp") = dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Replace(",La", "").Replace("La,", ",").Replace("La", ",")
        If dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Length > 0 Then
            If dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Substring(0, 1) = "," Then
                dtPlanet.Rows(RowNo)("AspectOnCusp") = dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Substring(1)
            End If
        End If
        iLen = dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Length
        If iLen > 0 Then
            If dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Substring(iLen - 1, 1) = "," Then
                dtPlanet.Rows(RowNo)("AspectOnCusp") = dtPlanet.Rows(RowNo)("AspectOnCusp").ToString.Substring(0, iLen - 1).Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the names of planets in sign Pl_Aspect to PlAs of row RowNo. Example: PlAs empty
    ''' with Ma and Ju in that sign gives "" &amp; "," &amp; ",Ma,Ju" = ",,Ma,Ju", collapsed to
    ''' ",Ma,Ju", then trimmed to "Ma,Ju"; a later call adding Sa gives "Ma,Ju,,Sa", collapsed to
    ''' "Ma,Ju,Sa".
    ''' </summary>
    Private Sub WriteAspects(RowNo As Integer, Pl_Aspect As Integer)
        Dim sAspects As String
        Dim iLen As Integer = 0
        sAspects = ""

        For Each drRaAspect As DataRow In dtPlanet.Select("Ra='" & Pl_Aspect & "'")
            sAspects = sAspects & "," & drRaAspect("Pl")
        Next drRaAspect

        dtPlanet.Rows(RowNo)("PlAs") = dtPlanet.Rows(RowNo)("PlAs") & "," & sAspects

        dtPlanet.Rows(RowNo)("PlAs") = dtPlanet.Rows(RowNo)("PlAs").ToString.Replace(",,,,,", ",").Replace(",,,,", ",").Replace(",,", ",")
        ' Strips the code La wherever it occurs, leaving commas that the steps below trim from the
        ' ends.
        dtPlanet.Rows(RowNo)("PlAs") = dtPlanet.Rows(RowNo)("PlAs").ToString.Replace(",La", "").Replace("La,", ",").Replace("La", ",")
        If dtPlanet.Rows(RowNo)("PlAs").ToString.Length > 0 Then
            If dtPlanet.Rows(RowNo)("PlAs").ToString.Substring(0, 1) = "," Then
                dtPlanet.Rows(RowNo)("PlAs") = dtPlanet.Rows(RowNo)("PlAs").ToString.Substring(1)
            End If
        End If
        iLen = dtPlanet.Rows(RowNo)("PlAs").ToString.Length
        If iLen > 0 Then
            If dtPlanet.Rows(RowNo)("PlAs").ToString.Substring(iLen - 1, 1) = "," Then
                dtPlanet.Rows(RowNo)("PlAs") = dtPlanet.Rows(RowNo)("PlAs").ToString.Substring(0, iLen - 1).Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flattens every house table into dtMain by position: each row's 13 values fill dtMain's 13
    ''' columns, although columns 7 and 8 carry different names in the two tables.
    ''' </summary>
    Private Sub CopyAll()
        dtMain = New DataTable
        dtMain.Columns.Add("Cusp")
        dtMain.Columns.Add("Planet")
        dtMain.Columns.Add("Pl-Signify")
        dtMain.Columns.Add("Star")
        dtMain.Columns.Add("Star-Signify")
        dtMain.Columns.Add("Sub")
        dtMain.Columns.Add("Sub-Signify")
        dtMain.Columns.Add("Asp-On-Cusp")
        dtMain.Columns.Add("Asp-On-Pl")

        dtMain.Columns.Add(New DataColumn("Star-Result", System.Type.GetType("System.Int16")))
        dtMain.Columns.Add("Good")
        dtMain.Columns.Add("Bad")
        dtMain.Columns.Add("Total")

        For Each dt As DataTable In dsHouses.Tables
            For Each dr As DataRow In dt.Rows
                ' Rows.Add returns the new row, whose column 0 becomes the table name plus the row
                ' kind, such as "Cusp 3 Owner" or "Cusp 3 Occupant".
                dtMain.Rows.Add(dr.ItemArray)(0) = dt.TableName & " " & dr(0).ToString
            Next
        Next

    End Sub

    ''' <summary>
    ''' Replaces the extension with "-" &amp; sExtra &amp; ".doc": "chart.txt" with "ST" gives
    ''' "chart-ST.doc". A path with no dot makes LastIndexOf return -1 and Substring throw.
    ''' </summary>
    Private Function ChangePath(sPath As String, sExtra As String) As String
        Dim spathTemp As String = String.Empty
        Dim iDot As Integer = sPath.LastIndexOf(".")
        spathTemp = sPath.Substring(0, iDot) & "-" & sExtra & ".doc"

        Return spathTemp
    End Function

    ''' <summary>
    ''' Makes one house table per dtSTemp row, in row order, named Cusp 1, Cusp 2 and so on, so
    ''' dsHouses.Tables(i) is cusp i + 1 as long as dtSTemp has a row for every house. Needs
    ''' dtSTMain already filled, because PrepareHouseTables copies its columns.
    ''' </summary>
    Private Sub CreateHouseTables()
        ' dtSTemp is recreated on every load, so this column is added only once per table.
        dtSTemp.Columns.Add("Owner")

        dsHouses = New DataSet("Houses")
        iCnt = 0
        For Each dr As DataRow In dtSTemp.Rows()
            dr(3) = GetSignLordName(CType(dr(1), String))

            dtHouse1 = New DataTable
            ' dtHouse1 is passed ByRef and replaced inside, so the newly built table is the one
            ' added.
            PrepareHouseTables(iCnt, dtHouse1)
            dsHouses.Tables.Add(dtHouse1)

            iCnt += 1
        Next dr

    End Sub

    ''' <summary>
    ''' Fills a house table in three groups: Owner (the cusp's sign lord), one Occupant per planet
    ''' listed for the house, and Pls rows for the dtSTMain planets whose star lord is the owner or
    ''' an occupant. Each row whose planet has a dtSTMain row then gets that row's eight columns
    ''' copied into columns 1 to 8.
    ''' </summary>
    Private Sub PrepareHouseTables(CuspNo As Integer, ByRef dtHouse As DataTable)
        Dim row As DataRow = Nothing
        Dim RowPl As DataRow()
        RowPl = Nothing

        Dim temp As String = String.Empty
        Dim arr() As String = Nothing

        dtHouse = New DataTable("Cusp " & CuspNo + 1)
        dtHouse.Columns.Add("Cusp " & CuspNo + 1)
        dtHouse.Columns.Add("Planet")
        dtHouse.Columns.Add("Pl-Signify")
        dtHouse.Columns.Add("Star")
        dtHouse.Columns.Add("Star-Signify")
        dtHouse.Columns.Add("Sub")
        dtHouse.Columns.Add("Sub-Signify")
        dtHouse.Columns.Add("Star-Good")
        dtHouse.Columns.Add("Star-Bad")

        dtHouse.Columns.Add(New DataColumn("Star-Result", System.Type.GetType("System.Int16")))
        dtHouse.Columns.Add("Good")
        dtHouse.Columns.Add("Bad")
        dtHouse.Columns.Add("Total")

        ' Column 2 of dtSTemp holds the occupant text; blank fields after the split are skipped
        ' below.
        arr = RemoveComma(CType(dtSTemp.Rows(CuspNo)(2), String)).Trim.Split(",")
        dtHouse.Rows.Add(dtHouse.NewRow)
        dtHouse.Rows(0)(0) = "Owner"
        dtHouse.Rows(0)(1) = dtSTemp.Rows(CuspNo)(3)
        If arr.Length > 0 Then

            For i = 0 To arr.Length - 1
                If arr(i).Trim.Length > 0 Then
                    dtHouse.Rows.Add(dtHouse.NewRow)
                    dtHouse.Rows(dtHouse.Rows.Count - 1)(0) = "Occupant"
                    dtHouse.Rows(dtHouse.Rows.Count - 1)(1) = arr(i)
                End If
            Next
        End If

        ' The For bound is evaluated once, so this loop looks only at the Owner and Occupant rows
        ' present now, not at the Pls rows it adds. Names containing "-" (the A-, C- and T- rows)
        ' are left out.
        For j = 0 To dtHouse.Rows.Count - 1
            RowPl = dtSTMain.Select("Star='" & dtHouse.Rows(j)(1) & "'")
            For Each row2 As DataRow In RowPl
                If Not row2(0).ToString.Trim.IndexOf("-") > -1 Then
                    row = dtHouse.NewRow
                    row(0) = "Pls"
                    row(1) = row2(0).ToString.Trim
                    dtHouse.Rows.Add(row)
                End If
            Next
        Next
        ' Here the bound includes the Pls rows. Column i of dtSTMain goes to column i + 1, so
        ' Star-Good and Star-Bad receive the two aspect columns and columns 9 to 12 stay empty.
        For j = 0 To dtHouse.Rows.Count - 1
            RowPl = dtSTMain.Select("Pl='" & dtHouse.Rows(j)(1).ToString.Trim & "'")
            If (RowPl.Length > 0) Then
                For i = 0 To dtSTMain.Columns.Count - 1
                    dtHouse.Rows(j)(i + 1) = RowPl(0)(i)
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Maps the twelve two-letter sign codes to 1 to 12 in the order listed; any other text gives
    ''' 0, which makes GetLordFromSignNo throw.
    ''' </summary>
    Private Function GetSignValue(signName As String) As Integer
        Dim isignValue As Integer = 0
        If signName = "Ar" Then
            isignValue = 1
        ElseIf signName = "Ta" Then
            isignValue = 2
        ElseIf signName = "Ge" Then
            isignValue = 3
        ElseIf signName = "Cn" Then
            isignValue = 4
        ElseIf signName = "Le" Then
            isignValue = 5
        ElseIf signName = "Vi" Then
            isignValue = 6
        ElseIf signName = "Li" Then
            isignValue = 7
        ElseIf signName = "Sc" Then
            isignValue = 8
        ElseIf signName = "Sg" Then
            isignValue = 9
        ElseIf signName = "Cp" Then
            isignValue = 10
        ElseIf signName = "Aq" Then
            isignValue = 11
        ElseIf signName = "Pi" Then
            isignValue = 12
        End If

        Return isignValue

    End Function

    ''' <summary>
    ''' Returns the lord code of a sign code; an unknown code returns an empty string.
    ''' </summary>
    Private Function GetSignLordName(signName As String) As String
        Dim SignLord As String = String.Empty

        If signName = "Ar" Or signName = "Sc" Then
            SignLord = "Ma"
        ElseIf signName = "Ta" Or signName = "Li" Then
            SignLord = "Ve"
        ElseIf signName = "Ge" Or signName = "Vi" Then
            SignLord = "Me"
        ElseIf signName = "Sg" Or signName = "Pi" Then
            SignLord = "Ju"
        ElseIf signName = "Cp" Or signName = "Aq" Then
            SignLord = "Sa"
        ElseIf signName = "Le" Then
            SignLord = "Su"
        ElseIf signName = "Cn" Then
            SignLord = "Mo"
        End If

        Return SignLord

    End Function
    ''' <summary>
    ''' Fills dtSTMain's signify columns and builds dtLookUp in stages whose order matters: occupied
    ''' house per row, lookup rows with owned cusps added, star and sub lords with their lookup
    ''' strings, the Ra and Ke strings, the aspects, and finally Pl-Signify replaced by the full
    ''' lookup string.
    ''' </summary>
    Private Sub FillSignificatorTable()
        Dim Rows() As DataRow = Nothing
        Dim row As DataRow
        Dim Temp As String = String.Empty
        Dim Pl As String = String.Empty
        Dim SgLord As String = String.Empty

        dtLookUp = New DataTable
        dtLookUp.Columns.Add("Pl")
        dtLookUp.Columns.Add("Signify")

        ' The first house whose occupants contain Ra supplies a sign lord, and the Ra-T row is
        ' renamed T- plus that lord. If no house contains Ra, Rows(0) throws.
        Rows = dtSTemp.Select("Pls like '%Ra%'")
        SgLord = GetSignLordName(CType(Rows(0)("Si"), String))
        Rows = dtSTMain.Select("Pl='Ra-T'")
        Rows(0)("Pl") = "T-" & SgLord

        Rows = dtSTemp.Select("Pls like '%Ke%'")
        SgLord = GetSignLordName(CType(Rows(0)("Si"), String))
        Rows = dtSTMain.Select("Pl='Ke-T'")
        Rows(0)("Pl") = "T-" & SgLord

        ' Prefixes are stripped so A-, C- and T- rows take the house of the planet they name;
        ' T-Ju, for example, gets the house holding Ju. Column 1 starts with that house number.
        For Each drow As DataRow In dtSTMain.Rows
            Pl = drow(0).ToString().Replace("C-", "").Replace("A-", "").Replace("T-", "")
            Temp = "Pls like '%" & Pl & "%'"
            Rows = dtSTemp.Select(Temp)
            If Rows.Length > 0 Then
                drow(1) = Rows(0)(0) & ","
                drow(1) = drow(1) & GetSignPl(Pl)
            End If
        Next

        iCntStar = 0
        ' Lookup rows are made only for names without "-", so dtLookUp holds the plain planets. Ma
        ' in house 7 owning Ar on cusp 1 and Sc on cusp 8 gives "7" + ",,1" = "7,1" after
        ' collapsing, then "7,1" + ",,8" = "7,1,8". Ra and Ke own no signs here and keep only
        ' their house.
        For Each dr As DataRow In dtSTMain.Rows
            row = dtLookUp.NewRow
            dr(1) = RemoveComma(dr(1).ToString)
            If Not dr(0).ToString().IndexOf("-") > -1 Then
                row(0) = dr(0)
                row(1) = dr(1)

                Dim sSigns As String = GetSignNameFromPlanet(dr(0).ToString)
                If sSigns.Length > 0 Then
                    Dim sSignArr() As String = sSigns.Split(",")
                    For Each s2 As String In sSignArr
                        row(1) = row(1) + "," + GetCusp(s2)
                        row(1) = row(1).ToString.Replace(",,", ",")
                    Next
                End If
                dtLookUp.Rows.Add(row)
            End If
        Next

        ' Star and Sub come from dtStar by planet name, and each gets its own lookup string; that
        ' needs dtLookUp complete, which is why this is a separate loop.
        For Each dr2 As DataRow In dtSTMain.Rows
            Pl = dr2(0).ToString().Replace("C-", "").Replace("A-", "").Replace("T-", "")
            Rows = dtStar.Select("Pl='" & Pl & "'")
            If Rows.Length > 0 Then
                dr2(2) = Rows(0)(1).ToString
                dr2(3) = GetSignificatorsofPlanet(CType(dr2(2), String))

                dr2(4) = Rows(0)(2)
                dr2(5) = GetSignificatorsofPlanet(CType(dr2(4), String))

                iCntStar += 1
            End If
        Next
        ' Runs before the final loop, so when the Ra and Ke strings are gathered, column 1 still
        ' holds only the occupied house.
        GetSignificatorsofRahuKetu()
        For Each dr2 As DataRow In dtSTMain.Rows
            Pl = dr2(0).ToString().Replace("C-", "").Replace("A-", "").Replace("T-", "")
            ' like takes the first dtPlanet row whose code contains the name.
            Temp = "Pl like '%" & Pl & "%'"
            Rows = dtPlanet.Select(Temp)
            If Rows.Length > 0 Then
                dr2("Asp-On-Cusp") = Rows(0)("AspectOnCusp")
                dr2("Asp-On-Pl") = Rows(0)("PlAs")

            End If
        Next

        ' Column 1 now takes the full lookup string, so A-, C- and T- rows show the significations
        ' of the planet they name.
        For Each dr2 As DataRow In dtSTMain.Rows
            Pl = dr2(0).ToString().Replace("C-", "").Replace("A-", "").Replace("T-", "")
            Temp = "Pl like '%" & Pl & "%'"
            Rows = dtLookUp.Select(Temp)
            If Rows.Length > 0 Then
                dr2(1) = Rows(0)(1)
            End If
        Next
    End Sub

    Private Function GetCusp(sign As String) As String

        Dim sStr As String = ""
        Dim sArr() As String

        Dim num As Integer = 1
        For Each s As String In ArrHouseInfo
            If s <> Nothing Then
                sArr = s.Split(" ")

                If sArr(3) = sign Or sArr(4) = sign Or sArr(5) = sign Then
                    sStr = sStr & "," & num.ToString
                End If
            End If
            num = num + 1
        Next
        Return sStr
    End Function

    ''' <summary>
    ''' Concatenates columns 1, 3 and 5 of dtSTMain rows: for Ra from its row up to the row before
    ''' Ke, which covers Ra's A-, C- and T- rows because CreateMainSignificatorTable lays them out
    ''' there; for Ke from its row to the end. RemoveComma then tidies both strings.
    ''' </summary>
    Private Sub GetSignificatorsofRahuKetu()
        Dim Rows() As DataRow = Nothing
        Dim iPos As Integer
        R_Significator = ""
        K_Significator = ""

        Rows = dtSTMain.Select("Pl='Ra'")
        If Rows.Length > 0 Then
            iPos = dtSTMain.Rows.IndexOf(Rows(0))
            For ii = iPos To dtSTMain.Rows.Count - 1
                If dtSTMain.Rows(ii)(0).ToString.Trim = "Ke" Then
                    Exit For
                End If
                R_Significator = R_Significator & "," & dtSTMain.Rows(ii)(1) & "," & dtSTMain.Rows(ii)(3) & "," & dtSTMain.Rows(ii)(5)
            Next
        End If
        R_Significator = RemoveComma(R_Significator)

        Rows = dtSTMain.Select("Pl='Ke'")
        If Rows.Length > 0 Then
            iPos = dtSTMain.Rows.IndexOf(Rows(0))
            For ii = iPos To dtSTMain.Rows.Count - 1
                K_Significator = K_Significator & "," & dtSTMain.Rows(ii)(1) & "," & dtSTMain.Rows(ii)(3) & "," & dtSTMain.Rows(ii)(5)
            Next
        End If
        K_Significator = RemoveComma(K_Significator)
    End Sub

    ''' <summary>
    ''' Signify string for an exact Pl match in dtLookUp, or an empty string.
    ''' </summary>
    Private Function GetSignificatorsofPlanet(sPlName As String) As String
        Dim Rows() As DataRow = Nothing
        Dim Temp As String = String.Empty

        GetSignificatorsofPlanet = String.Empty
        Temp = "Pl ='" & sPlName & "'"
        Rows = dtLookUp.Select(Temp)
        If Rows.Length > 0 Then
            GetSignificatorsofPlanet = CType(Rows(0)(1), String)
        End If

    End Function
    ''' <summary>
    ''' Slot 0 is skipped, so dtStar gets nine rows from slots 1 to 9, each taking the first three
    ''' non-blank tokens as planet, star and sub. A slot LoadStarInfo never filled is Nothing and
    ''' throws on Split.
    ''' </summary>
    Private Sub GetStarInDT()
        Dim temp As String = String.Empty
        Dim arr() As String = Nothing
        Dim drow As DataRow
        dtStar = New DataTable("Star")
        dtStar.Columns.Add("Pl")
        dtStar.Columns.Add("Star")
        dtStar.Columns.Add("Sub")
        For i = 1 To ArrStarInfo.Length - 1
            temp = ArrStarInfo(i)
            arr = getOnlyValue(temp.Split(" "))
            drow = dtStar.NewRow
            drow(0) = arr(0)
            drow(1) = arr(1)
            drow(2) = arr(2)
            dtStar.Rows.Add(drow)
        Next

    End Sub

    ''' <summary>
    ''' Builds dtCusps from the cusp lines with " house" removed; the first three non-blank tokens
    ''' become Cusp, Star and Sub. The Sign column takes column 3 of dtSTemp (the sign lord) for the
    ''' same index, so dtSTemp needs a row for each filled cusp slot.
    ''' </summary>
    Private Sub GetCuspsInDT()
        Dim temp As String = String.Empty
        Dim arr() As String = Nothing
        Dim drow As DataRow
        dtCusps = New DataTable("Cusps")
        dtCusps.Columns.Add("Cusp")
        dtCusps.Columns.Add("Sign")
        dtCusps.Columns.Add("Star")
        dtCusps.Columns.Add("Sub")
        For i = 0 To ArrCuspInfo.Length - 1
            temp = ArrCuspInfo(i)
            If Not String.IsNullOrEmpty(temp) Then
                temp = temp.Replace(" house", "")
                arr = getOnlyValue(temp.Split(" "))
                drow = dtCusps.NewRow
                drow(0) = arr(0)
                drow(1) = dtSTemp.Rows(i)(3)
                drow(2) = arr(1)
                drow(3) = arr(2)
                dtCusps.Rows.Add(drow)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Drops blank tokens and trims the rest; because each kept token gets a trailing comma, the
    ''' result ends with one empty element: "Su", "", "Ke" becomes Su, Ke and an empty string.
    ''' </summary>
    Private Function getOnlyValue(Arrstr As String()) As String()
        Dim temp As String = String.Empty
        Dim sbValues As StringBuilder = New StringBuilder
        For i = 0 To Arrstr.Length - 1
            If Arrstr(i).Trim.Length > 0 Then
                sbValues.Append(Arrstr(i).Trim() + ",")
            End If
        Next
        temp = sbValues.ToString
        Return temp.Split(",")

    End Function

    ''' <summary>
    ''' Reads the file into ArrTotal from slot iCntPl on, then runs the block parsers and table
    ''' builders in a fixed order: stars and cusps, planets with the Ra and Ke lists, houses, then
    ''' dtSTMain, dtSTemp, dtStar, dtCusps and finally the signify columns. Returns an empty string.
    ''' </summary>
    Private Function LoadFile() As String
        Dim sData As String
        Dim sTemp As String = String.Empty
        Dim sFile As String = TextBox1.Text

        If System.IO.File.Exists(sFile) = True Then
            Dim objReader As New System.IO.StreamReader(sFile)
            Do While objReader.Peek() <> -1
                ' Every stored line ends with vbCrLf, blank ones included, so file line n lands in
                ' ArrTotal(n - 1) and the +2 offsets in the parsers count blank lines too.
                sData = objReader.ReadLine() & vbCrLf
                If sData.Length.ToString.Trim > 0 Then
                    ArrTotal(iCntPl) = sData
                    iCntPl += 1
                End If
            Loop
            objReader.Close()
        Else
            MsgBox("File Does Not Exist")
        End If

        LoadStarInfo()

        LoadPlanetsInfo()
        LoadHouseInfo()


        ' CreateMainSignificatorTable reads dtRa and dtKe from LoadPlanetsInfo, GetCuspsInDT reads
        ' dtSTemp from CreateSignificatorTable, and FillSignificatorTable needs all of them.
        CreateMainSignificatorTable()

        CreateSignificatorTable()
        GetStarInDT()
        GetCuspsInDT()


        FillSignificatorTable()


        Return sTemp
    End Function

    ''' <summary>
    ''' Takes ten consecutive lines from the first one containing Lagna into ArrPlInfo, parses each
    ''' into a dtPlanet row, then runs CalculateRK. If no Lagna line comes before an unfilled slot
    ''' of ArrTotal, IndexOf on Nothing throws.
    ''' </summary>
    Private Function LoadPlanetsInfo() As String
        Dim temp As String = String.Empty
        Dim bActive As Boolean = False
        Dim stemp1, stemp2 As String
        stemp1 = String.Empty
        stemp2 = String.Empty

        Dim drow As DataRow = Nothing
        Dim arr() As String = Nothing
        Dim ss, Ra, De, Mi As String
        ss = String.Empty
        Ra = String.Empty
        De = String.Empty
        Mi = String.Empty

        ' iCntPl, LoadFile's write index until now, is reused as the count of collected lines.
        iCntPl = 0
        For i = 0 To ArrTotal.Length - 1
            If ArrTotal(i).IndexOf("Lagna") > -1 Then
                bActive = True
            End If
            ' Collects the Lagna line itself and the nine lines after it.
            If bActive = True And iCntPl < 10 Then
                ArrPlInfo(iCntPl) = ArrTotal(i)
                iCntPl += 1
            ElseIf iCntPl = 10 Then
                Exit For
            End If
        Next

        dtPlanet = New DataTable("Planet")
        dtPlanet.Columns.Add("No")
        dtPlanet.Columns.Add("Pl")
        dtPlanet.Columns.Add(New DataColumn("Ra", System.Type.GetType("System.Double")))
        dtPlanet.Columns.Add(New DataColumn("De", System.Type.GetType("System.Double")))
        dtPlanet.Columns.Add(New DataColumn("Mi", System.Type.GetType("System.Double")))
        dtPlanet.Columns.Add(New DataColumn("TotalMins", System.Type.GetType("System.Double")))
        dtPlanet.Columns.Add("AspectOnRashi")
        dtPlanet.Columns.Add("PlAs")
        dtPlanet.Columns.Add("AspectOnCusp")

        For i = 0 To ArrPlInfo.Length - 1
            drow = dtPlanet.NewRow
            drow(0) = i + 1
            stemp1 = ArrPlInfo(i).Trim
            ' The first two characters of the trimmed line are the planet code; for row 0 that is
            ' the start of the Lagna line.
            stemp2 = stemp1.Substring(0, 2)
            drow(1) = stemp2

            ' Takes the text from the first digit up to the first apostrophe and splits it on
            ' single spaces into degrees, sign code and minutes. "15 Le 23" gives De 15, Ra 5, Mi
            ' 23 and TotalMins ((5 - 1) * 30 + 15) * 60 + 23 = 8123. Extra spaces would shift the
            ' tokens.
            arr = stemp1.Substring(GetFirstOccurence(stemp1), stemp1.IndexOf("'") - GetFirstOccurence(stemp1)).Split(" ")
            drow(3) = Double.Parse(arr(0).Trim)
            drow(2) = Double.Parse(GetSignValue(arr(1).Trim))
            drow(4) = Double.Parse(arr(2).Trim)
            drow(5) = ((drow(2) - 1) * 30 + drow(3)) * 60 + drow(4)
            dtPlanet.Rows.Add(drow)
        Next


        CalculateRK()


        Return temp
    End Function

    ''' <summary>
    ''' From the first line containing House (a case-sensitive match, so lowercase "1st house" lines
    ''' do not trigger it), stores the line two below each of the next twelve lines, so slot 0 is
    ''' the marker line plus two.
    ''' </summary>
    Private Function LoadHouseInfo() As String
        Dim temp As String = String.Empty
        Dim bActive As Boolean = False
        iCntHouse = 0
        For i = 0 To ArrTotal.Length - 1
            If ArrTotal(i).IndexOf("House") > -1 Then
                bActive = True
            End If
            If bActive = True And iCntHouse < 12 Then
                ArrHouseInfo(iCntHouse) = ArrTotal(i + 2)
                iCntHouse += 1
            ElseIf iCntHouse = 12 Then
                Exit For
            End If
        Next

        Return temp
    End Function

    ''' <summary>
    ''' Two phases over ArrTotal sharing iCntStar. After the Body/Cusp line, the line two below each
    ''' scanned line goes to ArrStarInfo until ten are stored. At the first line containing 1st
    ''' house the counter restarts, and that line and the next eleven go to ArrCuspInfo; the scan
    ''' stops at twelve.
    ''' </summary>
    Private Function LoadStarInfo() As String
        Dim temp As String = String.Empty
        Dim bActive As Boolean = False
        Dim bCuspActive As Boolean = False
        iCntStar = 0

        For i = 0 To ArrTotal.Length - 1
            If bActive = False Then
                If ArrTotal(i).IndexOf("Body/Cusp") > -1 Then
                    bActive = True
                End If
            End If
            If bCuspActive = False Then
                ' Checked on each line until found, so a 1st house line inside the star range ends
                ' the star phase early.
                If ArrTotal(i).IndexOf("1st house") > -1 Then
                    iCntStar = 0
                    bCuspActive = True
                    bActive = False
                End If
            End If

            If bActive = True And iCntStar < 10 Then
                ArrStarInfo(iCntStar) = ArrTotal(i + 2)
                iCntStar += 1
            ElseIf bCuspActive = True And iCntStar < 12 Then
                ArrCuspInfo(iCntStar) = ArrTotal(i)
                iCntStar += 1
            ElseIf iCntStar = 12 Then
                Exit For
            End If
        Next

        Return temp
    End Function

    ''' <summary>
    ''' One dtSTemp row per stored house line, numbered by slot. The text before the first double
    ''' quote gives the sign through GetSign; the text after the last one, with four codes removed,
    ''' is the occupant list.
    ''' </summary>
    Private Sub CreateSignificatorTable()
        Dim arr() As String = Nothing
        Dim drow As DataRow = Nothing

        dtSTemp = New DataTable
        dtSTemp.Columns.Add("Hs") 'House Number
        dtSTemp.Columns.Add("Si") ' Sign Name
        dtSTemp.Columns.Add("Pls") 'Planets
        dtSTemp.Columns.Add("SgLord") ' Lord of that sign

        For i = 0 To ArrHouseInfo.Length - 1
            If ArrHouseInfo(i) IsNot Nothing Then
                arr = ArrHouseInfo(i).Split("""")
                drow = dtSTemp.NewRow

                drow(0) = i + 1
                drow(1) = GetSign(arr(0))
                drow(2) = arr(arr.Length - 1).Trim.Replace("Pl", "").Replace("Ur", "").Replace("Ne", "").Replace("As", "")
                ' Empty when GetSign returned an unknown code.
                drow(3) = GetSignLordName(drow(1))
                dtSTemp.Rows.Add(drow)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops everything before the first space, then every digit, period, apostrophe, double quote
    ''' and space, leaving the letters: "5 14Ge32'10" becomes "Ge". A string with no space makes
    ''' Substring(-1) throw.
    ''' </summary>
    Private Function GetSign(stmp As String) As String
        GetSign = String.Empty
        Dim iPos As Integer = 0

        iPos = stmp.IndexOf(" ")
        stmp = stmp.Substring(iPos)

        stmp = stmp.Replace("1", "").Replace("2", "").Replace("3", "").Replace("4", "").Replace("5", "").Replace("6", "").Replace("7", "")
        stmp = stmp.Replace("8", "").Replace("9", "").Replace(".", "").Replace("'", "").Replace("""", "").Replace(" ", "").Replace("0", "")
        GetSign = stmp
    End Function

    ''' <summary>
    ''' Lays out dtSTMain rows in a fixed order: the seven planets, Ra, its A- and C- rows from
    ''' dtRa, Ra-T, then Ke with its own A-, C- and Ke-T rows. GetSignificatorsofRahuKetu walks this
    ''' order, and FillSignificatorTable finds the Ra-T and Ke-T rows by name.
    ''' </summary>
    Private Sub CreateMainSignificatorTable()
        Dim drow As DataRow

        dtSTMain = New DataTable
        dtSTMain.Columns.Add("Pl")
        dtSTMain.Columns.Add("Pl-Signify")
        dtSTMain.Columns.Add("Star")
        dtSTMain.Columns.Add("St-Signify")
        dtSTMain.Columns.Add("Sub")
        dtSTMain.Columns.Add("SB-Signify")
        dtSTMain.Columns.Add("Asp-On-Cusp")
        dtSTMain.Columns.Add("Asp-On-Pl")

        drow = dtSTMain.NewRow
        drow(0) = "Su"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Mo"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Ma"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Me"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Ju"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Ve"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Sa"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Ra"
        dtSTMain.Rows.Add(drow)

        For Each drRa As DataRow In dtRa.Select("Act='AP'")
            drow = dtSTMain.NewRow
            drow(0) = "A-" & drRa(1)
            dtSTMain.Rows.Add(drow)
        Next drRa
        For Each drRa As DataRow In dtRa.Select("Act='CN'")
            drow = dtSTMain.NewRow
            drow(0) = "C-" & drRa(1)
            dtSTMain.Rows.Add(drow)
        Next drRa
        drow = dtSTMain.NewRow
        drow(0) = "Ra-T"
        dtSTMain.Rows.Add(drow)
        drow = dtSTMain.NewRow
        drow(0) = "Ke"
        dtSTMain.Rows.Add(drow)

        For Each drKe As DataRow In dtKe.Select("Act='AP'")
            drow = dtSTMain.NewRow
            drow(0) = "A-" & drKe(1)
            dtSTMain.Rows.Add(drow)
        Next drKe
        For Each drKe As DataRow In dtKe.Select("Act='CN'")
            drow = dtSTMain.NewRow
            drow(0) = "C-" & drKe(1)
            dtSTMain.Rows.Add(drow)
        Next drKe
        drow = dtSTMain.NewRow
        drow(0) = "Ke-T"
        dtSTMain.Rows.Add(drow)

    End Sub

    ''' <summary>
    ''' Collapses comma runs and removes one trailing and one leading comma: ",7,,1,8," becomes
    ''' "7,1,8". Empty input returns empty.
    ''' </summary>
    Private Function RemoveComma(sValue As String) As String
        Dim sCommaRemoved As String = String.Empty

        sCommaRemoved = sValue.Replace(",,,,", ",").Replace(",,,", ",").Replace(",,", ",")
        If sCommaRemoved.Length > 0 Then
            If sCommaRemoved.Substring(sCommaRemoved.Length - 1, 1) = "," Then
                sCommaRemoved = sCommaRemoved.Substring(0, sCommaRemoved.Length - 1)
            End If
        End If
        If sCommaRemoved.Length > 0 Then
            If sCommaRemoved.Substring(0, 1) = "," Then
                sCommaRemoved = sCommaRemoved.Substring(1, sCommaRemoved.Length - 1)
            End If
        End If

        RemoveComma = sCommaRemoved
    End Function

    Private Function GetSignPl(sPlName As String) As String
        Dim drArray() As DataRow = Nothing
        Dim s1 As String = String.Empty
        If sPlName = "Su" Then
            drArray = dtSTemp.Select("Si='Le'")
            s1 = GetSignNo(drArray)
        End If
        If sPlName = "Mo" Then
            drArray = dtSTemp.Select("Si='Cn'")
            s1 = GetSignNo(drArray)
        End If
        If sPlName = "Ma" Then
            drArray = dtSTemp.Select("Si='Ar'")
            s1 = GetSignNo(drArray)
            drArray = dtSTemp.Select("Si='Sc'")
            s1 = s1 & "," & GetSignNo(drArray)
        End If
        If sPlName = "Me" Then
            drArray = dtSTemp.Select("Si='Ge'")
            s1 = GetSignNo(drArray)
            drArray = dtSTemp.Select("Si='Vi'")
            s1 = s1 & "," & GetSignNo(drArray)
        End If
        If sPlName = "Ju" Then
            drArray = dtSTemp.Select("Si='Sg'")
            s1 = GetSignNo(drArray)
            drArray = dtSTemp.Select("Si='Pi'")
            s1 = s1 & "," & GetSignNo(drArray)
        End If
        If sPlName = "Ve" Then
            drArray = dtSTemp.Select("Si='Ta'")
            s1 = GetSignNo(drArray)
            drArray = dtSTemp.Select("Si='Li'")
            s1 = s1 & "," & GetSignNo(drArray)
        End If
        If sPlName = "Sa" Then
            drArray = dtSTemp.Select("Si='Cp'")
            s1 = GetSignNo(drArray)
            drArray = dtSTemp.Select("Si='Aq'")
            s1 = s1 & "," & GetSignNo(drArray)
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Comma-joined signs ruled by the planet, used with GetCusp; Ra, Ke and unknown names get an
    ''' empty string.
    ''' </summary>
    Private Function GetSignNameFromPlanet(sPlName As String) As String
        GetSignNameFromPlanet = ""
        If sPlName = "Su" Then
            GetSignNameFromPlanet = "Le"
        End If
        If sPlName = "Mo" Then
            GetSignNameFromPlanet = "Cn"
        End If
        If sPlName = "Ma" Then
            GetSignNameFromPlanet = "Ar,Sc"
        End If
        If sPlName = "Me" Then
            GetSignNameFromPlanet = "Ge,Vi"
        End If
        If sPlName = "Ju" Then
            GetSignNameFromPlanet = "Sg,Pi"
        End If
        If sPlName = "Ve" Then
            GetSignNameFromPlanet = "Ta,Li"
        End If
        If sPlName = "Sa" Then
            GetSignNameFromPlanet = "Cp,Aq"
        End If

    End Function
    ''' <summary>
    ''' Joins the Hs column of the given rows with leading commas: houses 3 and 9 give ",3,9"; no
    ''' rows give an empty string.
    ''' </summary>
    Private Function GetSignNo(dr() As DataRow) As String
        GetSignNo = String.Empty
        For Each ddr As DataRow In dr
            GetSignNo = GetSignNo & "," & ddr(0)
        Next

    End Function
    ''' <summary>
    ''' Counts plus and minus codes as whole comma fields of the row: first in column 3 alone,
    ''' writing Good, Bad and their difference to columns 6 to 8, then in columns 1, 3 and 5
    ''' together for columns 9 to 11, with the second pass adding to the running counts of the
    ''' first. Plus "2,7" and minus "6" against column 3 = "2,6,7" give 2, 1 and 1 in the first
    ''' pass. An empty plus list leaves the row unchanged.
    ''' </summary>
    Private Function GetWightofRow(drow As DataRow, sPlusValue As String, sMinusValue As String) As DataRow
        Dim Good, Bad As Integer
        Good = 0
        Bad = 0

        Dim arrPls() As String = Nothing
        Dim Pl As String = String.Empty
        Dim Planets As String = String.Empty

        If sPlusValue.Trim.Length > 0 Then
            'Check Pluse Value 
            arrPls = sPlusValue.Split(",")
            ' Wrapping both sides in commas makes ",2," match only a whole field, never the 2
            ' inside 12.
            Planets = "," & drow(3) & ","
            For ii = 0 To arrPls.Length - 1
                Pl = "," & arrPls(ii) & ","
                Good += GetCount(Planets, Pl)
            Next
            drow(6) = Good

            'Check Minus Value
            arrPls = sMinusValue.Split(",")
            For ii = 0 To arrPls.Length - 1
                Pl = "," & arrPls(ii) & ","
                Bad += GetCount(Planets, Pl)
            Next
            drow(7) = Bad

            drow(8) = Good - Bad

            Planets = "," & drow(1) & "," & drow(3) & "," & drow(5) & ","
            'Check Pluse Value 
            arrPls = sPlusValue.Split(",")
            For ii = 0 To arrPls.Length - 1
                Pl = "," & arrPls(ii) & ","
                Good += GetCount(Planets, Pl)
            Next
            drow(9) = Good

            'Check Minus Value
            arrPls = sMinusValue.Split(",")
            For ii = 0 To arrPls.Length - 1
                Pl = "," & arrPls(ii) & ","
                Bad += GetCount(Planets, Pl)
            Next
            drow(10) = Bad

            drow(11) = Good - Bad
        End If

        Return drow
    End Function

    ''' <summary>
    ''' Counts non-overlapping matches, ignoring case; StringToFind is used as a pattern as it is,
    ''' so characters with regex meaning are not matched literally.
    ''' </summary>
    Private Function GetCount(StringToCheck As String, StringToFind As String) As Integer
        Dim rgx As Regex = New Regex(StringToFind, RegexOptions.IgnoreCase)
        Dim matchs As MatchCollection = rgx.Matches(StringToCheck)
        GetCount = matchs.Count
    End Function

    ''' <summary>
    ''' Index of the first digit; with no digit the failed Match reports index 0.
    ''' </summary>
    Private Function GetFirstOccurence(StringToCheck As String) As Integer
        Return Regex.Match(StringToCheck, "[0-9]").Index
    End Function

    Private Sub btnDasha_Click(sender As Object, e As EventArgs) Handles btnDasha.Click
        Dasha.Show()
    End Sub

    Private Sub btnCusp_Click(sender As Object, e As EventArgs) Handles btnCusp.Click
        Cusps.Show()
    End Sub

    Private Sub btnPasteFile_Click(sender As Object, e As EventArgs) Handles btnPasteFile.Click
        frmData.Show()
    End Sub

    Private Sub btnMarriage_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnProfession_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnChild_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnPrashna_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btn3Nhalf_Click(sender As Object, e As EventArgs) Handles btn3Nhalf.Click
        ThreeNHalf.Show()
    End Sub

    Private Sub btnPrediction_Click(sender As Object, e As EventArgs) Handles btnPrediction.Click
        Prediction.Show()
    End Sub

    Private Sub btnChkPromise_Click(sender As Object, e As EventArgs) Handles btnChkPromise.Click
        frmCheckPromise.Show()
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCuspPrediction_Click(sender As Object, e As EventArgs) Handles btnCuspPrediction.Click
        CuspsPrediction.Show()
    End Sub

    ''' <summary>
    ''' Runs the promise steps for a planet picked directly rather than a cusp's sub lord.
    ''' </summary>
    Private Sub ddlCSLAsPlanet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSLAsPlanet.SelectedIndexChanged
        Dim sPlanet = CType(ddlCSLAsPlanet.SelectedItem, String)
        CalculatePromise(sPlanet)
    End Sub

    ''' <summary>
    ''' Selected index i is cusp i + 1; its Sub (column 3 of dtblCusps) is the planet whose promise
    ''' is shown. Before a load dtPromise and dtblCusps are Nothing, and both Try blocks absorb the
    ''' resulting exceptions.
    ''' </summary>
    Private Sub ddlCSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSL.SelectedIndexChanged
        Dim iCSL As Integer
        Dim sCLS As String
        Try
            If dtPromise.Rows.Count > 0 Then
                dtPromise.Rows.Clear()
            End If
        Catch ex As Exception
        End Try
        Try
            iCSL = ddlCSL.SelectedIndex
            sCLS = CType(dtblCusps.Rows(iCSL)(3), String)
            CalculatePromise(sCLS)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds steps 1 to 3 to dtPromise: the planet, then its star lord and sub lord from
    ''' dtPlanetShow, each with details from dtFinal. Ve with star lord Ke and sub lord Ju gives 1
    ''' Ve, 2 Ke followed by Ke's star and sign lords, then 3 Ju. A planet missing from dtPlanetShow
    ''' yields steps 2 and 3 with an empty planet.
    ''' </summary>
    Private Sub CalculatePromise(sCLS As String)


        Dim drArray() As DataRow = Nothing
        Dim StarLord As String = ""
        Dim SubLord As String = ""

        Try
            ' The Try absorbs the NullReferenceException when dtPromise is Nothing; the IsNothing
            ' test below then skips the rest.
            If dtPromise.Rows.Count > 0 Then
                dtPromise.Rows.Clear()
            End If
        Catch ex As Exception

        End Try

        If Not IsNothing(dtPromise) Then

            getPromiseRows("1", "CLS", sCLS)

            drArray = dtPlanetShow.Select("Planet='" & sCLS & "'")
            If drArray.Length > 0 Then
                StarLord = CType(drArray(0)(2), String)
                SubLord = CType(drArray(0)(3), String)

            End If

            getPromiseRows("2", "CLS->Star Lord", StarLord)
            getPromiseRows("3", "CLS->Sub Lord", SubLord)


            'Lord star 
            drArray = dtPlanetShow.Select("Planet='" & SubLord & "'")
            If drArray.Length > 0 Then
                StarLord = CType(drArray(0)(2), String)
            End If

            dgPromise.DataSource = dtPromise

        End If


    End Sub


    ''' <summary>
    ''' Ra and Ke get two unnumbered extra rows with their star lord and sign lord, read from
    ''' dtPlanetShow columns 2 and 1.
    ''' </summary>
    Private Sub getPromiseRows(no As String, details As String, pl As String)
        Dim drArray() As DataRow = Nothing
        getPromiseRow(no, details, pl)

        If pl = "Ra" Or pl = "Ke" Then
            drArray = dtPlanetShow.Select("Planet='" & pl & "'")
            If drArray.Length > 0 Then
                Dim StarLord, SignLord As String
                StarLord = CType(drArray(0)(2), String)
                SignLord = CType(drArray(0)(1), String)

                getPromiseRow("", "Star Lord", StarLord)
                getPromiseRow("", "Sign Lord", SignLord)
            End If
        End If
    End Sub

    Private Sub getPromiseRow(no As String, details As String, pl As String)
        Dim dr As DataRow = dtPromise.NewRow
        dr(0) = no
        dr(1) = details
        dr(2) = pl
        dr(3) = GetPlanetDetails(pl)
        dtPromise.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Formats Occp and Owner from dtFinal as "(7), 1,8"; a planet with no dtFinal row gives an
    ''' empty string.
    ''' </summary>
    Private Function GetPlanetDetails(sPlanetName As String) As String
        Dim drArray() As DataRow = Nothing

        drArray = dtFinal.Select("Planet='" & sPlanetName & "'")
        If drArray.Length > 0 Then
            Return "(" & drArray(0)(4) & "), " & drArray(0)(5)
        Else
            Return ""
        End If


    End Function

    ''' <summary>
    ''' Fires when the selection in the list changes; btnRefreshSignificators gives the same rebuild
    ''' on demand.
    ''' </summary>
    Private Sub chkLstCSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkLstCSL.SelectedIndexChanged
        getSignificators()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub ddlMD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlMD.SelectedIndexChanged
        getAspectsResult()
    End Sub

    Private Sub ddlAD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlAD.SelectedIndexChanged
        getAspectsResult()
    End Sub

    Private Sub ddlPD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlPD.SelectedIndexChanged
        getAspectsResult()
    End Sub

    ''' <summary>
    ''' Shows MD minus AD and AD minus PD in whole degrees from getPlanetDegree; Ma at 70 and Ju at
    ''' 25 give 45. A blank or unknown choice counts as 0.
    ''' </summary>
    Private Sub getAspectsResult()
        Dim MD, AD, PD As String
        Dim MDD, ADD, PDD As Integer

        MD = ddlMD.Text
        AD = ddlAD.Text
        PD = ddlPD.Text

        MDD = getPlanetDegree(MD)
        ADD = getPlanetDegree(AD)
        PDD = getPlanetDegree(PD)


        lblAspectResult1.Text = MDD - ADD
        lblAspectResult2.Text = ADD - PDD


    End Sub

    ''' <summary>
    ''' Longitude in whole degrees from the sign number and De, leaving out minutes: sign 3 at 10
    ''' gives (3 - 1) * 30 + 10 = 70. Returns 0 before a load or when pl has no dtPlanet row.
    ''' </summary>
    Private Function getPlanetDegree(pl As String) As Integer
        Dim pld As Integer
        Dim plMin As String
        Dim drArray() As DataRow = Nothing

        If Not dtPlanet Is Nothing And pl.Length > 0 Then
            drArray = dtPlanet.Select("Pl='" & pl & "'")
            If drArray.Length > 0 Then
                plMin = drArray(0)("De").ToString()
                pld = (CDbl(drArray(0)("Ra").ToString()) - 1) * 30 + CDbl(plMin)
            End If
        End If

        Return pld
    End Function

    ''' <summary>
    ''' Marks which _Planets codes appear anywhere in dtSignfi's columns after Cusp, the positive
    ''' table from the last getSignificators call; Occ "Ju," and Own "Ve" mark Ju and Ve. Before any
    ''' rebuild dtSignfi has no columns, so the text ends empty.
    ''' </summary>
    Private Sub btnTiming_Click(sender As Object, e As EventArgs) Handles btnTiming.Click
        Array.Clear(_Planets_Present, 0, _Planets_Present.Length)
        For iRow = 0 To dtSignfi.Rows.Count - 1
            For iCol = 1 To dtSignfi.Columns.Count - 1
                If dtSignfi.Rows(iRow)(iCol).ToString.Length > 0 Then
                    Dim arr() As String = dtSignfi.Rows(iRow)(iCol).ToString.Split(",")

                    For Each sStr As String In arr
                        If sStr.Trim.Length > 0 Then
                            For ii As Integer = 0 To _Planets.Length - 1
                                ' Whole comma fields are compared, so only the exact codes in
                                ' _Planets count.
                                If sStr = _Planets(ii) Then
                                    _Planets_Present(ii) = 1
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Next
        txtCommonPlanets.Text = ""
        ' The text lists planets in _Planets order, not in the order they were found.
        For i = 0 To _Planets_Present.Length - 1
            If _Planets_Present(i) > 0 Then
                txtCommonPlanets.Text = txtCommonPlanets.Text & "," & _Planets(i)
            End If
        Next
        ' Drops the comma written before the first code.
        If txtCommonPlanets.Text.Length > 0 Then
            txtCommonPlanets.Text = txtCommonPlanets.Text.Substring(1)
        End If

    End Sub

    Private Sub btnRefreshSignificators_Click(sender As Object, e As EventArgs) Handles btnRefreshSignificators.Click
        getSignificators()
    End Sub

    ''' <summary>
    ''' Same rebuild as chkLstCSL, for the negative list.
    ''' </summary>
    Private Sub chkLstCSLNeg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkLstCSLNeg.SelectedIndexChanged
        getSignificators()
    End Sub
End Class
