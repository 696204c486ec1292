''' <summary>
''' Builds a chart's planet and cusp tables from data held on FrmMain, then runs several analyses
''' driven by user selections. On load, IntLoad copies the source tables and fills dtPlanet with
''' each planet's sign, star and sub lords. It summarizes each planet's tenancy, cusp links,
''' placement and ownership into dtFinal, and marks conjunctions on dtPlanetRashi. Later handlers
''' read those tables: CalculatePromise and ThirdStep fill dtPromise in three steps,
''' getSignificators gathers occupants, owners, conjunctions and aspects for the checked cusps, and
''' btnText_Click turns fixed rows of dtPromise into prose in sText. GetPlanetDetails writes a
''' detail string that GetPlanetPlaced_Owner later parses back into its parts.
''' </summary>
Public Class ThreeNHalf
    ''' <summary>
    ''' btnText_Click overwrites this on each run before appending to it, and it is public so code
    ''' outside the class can read the finished text.
    ''' </summary>
    Public sText As String = ""
    ''' <summary>
    ''' Columns are Planet, Retro, Untent, CSLs, Occp, Owner. GetPlanetDetails reads them by
    ''' position 2 to 5, so their order must not change.
    ''' </summary>
    Dim dtFinal As DataTable
    Dim dtPromise As DataTable
    Dim dtblLookup As DataTable
    Dim dtbSTMain As DataTable
    Dim dtblCusps As DataTable
    Dim dtPlanet As DataTable
    Dim dtPlanetRashi As DataTable
    Dim dtPlanetStar As DataTable
    Dim dtSignificator As DataTable
    ''' <summary>
    ''' getSignificators reads table n-1 for cusp n, so the set needs one table per house, in house
    ''' order.
    ''' </summary>
    Dim dsHouses As DataSet


    ''' <summary>
    ''' IntLoad creates the tables before the grids are bound, so it must run first.
    ''' </summary>
    Private Sub ThreeNHalf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IntLoad()
        dgCusps.DataSource = dtblCusps
        dgPlanets.DataSource = dtPlanet
        dgFinal.DataSource = dtFinal
    End Sub

    ''' <summary>
    ''' Order matters: dtPlanet must be complete before the dtFinal loop, because GetPlanetTenanted
    ''' searches dtPlanet. CalculateConjunction runs last and adds the Conj column that
    ''' GetPlanetConj later reads.
    ''' </summary>
    Private Sub IntLoad()
        dtFinal = New DataTable
        Dim drFinal As DataRow = Nothing
        Dim StrCSL = ""
        Dim strCSLStar = ""

        dtFinal.Columns.Add("Planet")
        dtFinal.Columns.Add("Retro")
        dtFinal.Columns.Add("Untent")
        dtFinal.Columns.Add("CSLs")
        dtFinal.Columns.Add("Occp")
        dtFinal.Columns.Add("Owner")
        dtPlanet = New DataTable
        dtPlanet.Columns.Add("Planet")
        dtPlanet.Columns.Add("SgL")
        dtPlanet.Columns.Add("StL")
        dtPlanet.Columns.Add("SbL")
        dtPromise = New DataTable
        dtPromise.Columns.Add("Step")
        dtPromise.Columns.Add("Lord")
        dtPromise.Columns.Add("Details")

        ' These are copies, so adding the Conj column and other edits here leave FrmMain's tables
        ' unchanged.
        dtblCusps = FrmMain.dtCusps.Copy
        dtbSTMain = FrmMain.dtSTMain.Copy
        dtblLookup = FrmMain.dtLookUp.Copy

        dtPlanetRashi = FrmMain.dtPlanet.Copy
        dtPlanetStar = FrmMain.dtStar.Copy

        dsHouses = FrmMain.dsHouses.Copy

        ' The loop pairs rashi row n with star row n-1, so both tables must list planets in the
        ' same order, with the rashi table holding one extra leading row that is skipped here.
        For iProw = 1 To dtPlanetRashi.Rows.Count - 1
            drFinal = dtPlanet.NewRow
            drFinal(0) = dtPlanetRashi.Rows(iProw)(1) 'Planet
            ' Column 2 holds the 1-based sign number that GetLordFromSignNo maps to its lord.
            drFinal(1) = GetLordFromSignNo(dtPlanetRashi.Rows(iProw)(2)) ' Planet's Sign Lord
            drFinal(2) = dtPlanetStar.Rows(iProw - 1)(1) 'Planet's Star Lord
            drFinal(3) = dtPlanetStar.Rows(iProw - 1)(2) 'Planet's Sub Lord
            dtPlanet.Rows.Add(drFinal)
        Next

        For iProw = 0 To dtPlanet.Rows.Count - 1
            drFinal = dtFinal.NewRow
            drFinal(0) = dtPlanet.Rows(iProw)(0)
            drFinal(1) = ""
            ' The Boolean is stored as the text "True" or "False", which GetPlanetDetails later
            ' turns back into a Boolean with Boolean.Parse.
            drFinal(2) = GetPlanetTenanted(dtPlanet.Rows(iProw)(0))
            StrCSL = GetCLSs(dtPlanet.Rows(iProw)(0))
            ' When the planet is sub lord of no cusp, the cusps where it is star lord are used
            ' instead, marked by a leading "/". For example, a star-lord result of ",3,7" becomes
            ' "/,3,7".
            If String.IsNullOrEmpty(StrCSL) Then
                strCSLStar = GetCLStars(dtPlanet.Rows(iProw)(0))
                If Len(strCSLStar) > 0 Then
                    StrCSL = "/" & strCSLStar
                End If
            End If

            drFinal(3) = StrCSL
            drFinal(4) = GetPlanetPlacement(dtPlanet.Rows(iProw)(0))
            drFinal(5) = GetPlanetOwnerShip(dtPlanet.Rows(iProw)(0))

            dtFinal.Rows.Add(drFinal)

        Next
        ' This must run after dtFinal is built; it gives dtPlanetRashi the Conj column that the
        ' promise and significator lookups read.
        CalculateConjunction(dtPlanetRashi)

    End Sub

    ''' <summary>
    ''' Compares every ordered pair of distinct rows, skipping "La" on either side, and counts a
    ''' pair only when both share the sign in column 2. Ra or Ke on the outer row accept any planet
    ''' in that sign, Su or Mo accept a gap under 9, and the rest need a gap under 7. The relation
    ''' is not symmetric: with Su at 10 and Ma at 18 in one sign, the gap is 8, so Su's row lists
    ''' "Ma," but Ma's row does not list Su.
    ''' </summary>
    Private Sub CalculateConjunction(dtPlanetRashi As DataTable)
        Dim iDegree As Integer = 0
        Dim strPlanetName = ""
        dtPlanetRashi.Columns.Add("Conj")
        For Each row As Object In dtPlanetRashi.Rows
            For Each row1 As Object In dtPlanetRashi.Rows
                If Not (row.Item(1) = "La" Or row1.Item(1) = "La") Then
                    If Not row.Item(1) = row1.Item(1) Then
                        If row.Item(2) = row1.Item(2) Then
                            ' The absolute gap is kept in an Integer and compared with the
                            ' thresholds below.
                            iDegree = row.Item(3) - row1.Item(3)
                            If iDegree < 0 Then
                                iDegree = iDegree * -1
                            End If
                            If row.Item(1) = "Ra" Or row.Item(1) = "Ke" Then
                                strPlanetName += row1.Item(1) + ","
                            ElseIf (row.Item(1) = "Su" Or row.Item(1) = "Mo") And iDegree < 9 Then
                                strPlanetName += row1.Item(1) + ","
                            ElseIf iDegree < 7 Then
                                strPlanetName += row1.Item(1) + ","
                            End If
                        End If
                    End If
                End If
            Next
            ' Rows that match nothing keep a DBNull Conj value, which GetPlanetConj reports as "".
            If Len(strPlanetName) > 0 Then
                row("Conj") = strPlanetName
                strPlanetName = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' The lookup's column 1 is a comma list whose first entry is the planet's placement and whose
    ''' remaining entries are the houses it owns. For "5,2,7" this returns "2,7"; for a single entry
    ''' such as "5" it returns "".
    ''' </summary>
    Private Function GetPlanetOwnerShip(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        Dim strHouseNo As String = ""
        Dim strHouseNoPP As String = ""
        Dim strHouseRemainingPP As String = ""
        Dim strHouseNoTemp() As String = Nothing
        dtRow = dtblLookup.Select("Pl='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            strHouseNoTemp = dtRow(0).Item(1).ToString.Split(",")
            If strHouseNoTemp.Length > 0 Then
                strHouseNo = strHouseNoTemp(0)
                strHouseNoPP = dtRow(0).Item(1)
                If strHouseNoPP.Length > strHouseNo.Length Then
                    ' The +1 skips the comma after the first entry.
                    strHouseRemainingPP = strHouseNoPP.Substring(strHouseNo.Length + 1)
                End If
            End If
            Return strHouseRemainingPP
        Else
            Return ""
        End If

    End Function


    ''' <summary>
    ''' Returns only the first entry of the same comma list that GetPlanetOwnerShip reads, for
    ''' example "5" from "5,2,7", or "" when the planet has no lookup row.
    ''' </summary>
    Private Function GetPlanetPlacement(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        Dim strHouseNo As String = ""
        Dim strHouseNoTemp() As String = Nothing
        dtRow = dtblLookup.Select("Pl='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            strHouseNoTemp = dtRow(0).Item(1).ToString.Split(",")
            If strHouseNoTemp.Length > 0 Then
                strHouseNo = strHouseNoTemp(0)
            End If
            Return strHouseNo
        Else
            Return ""
        End If

    End Function


    ''' <summary>
    ''' Returns False when any dtPlanet row has this planet as its star lord, and True when none
    ''' does. Callers treat False as tenanted, so if Mo's star lord is Ve, calling this for Ve
    ''' returns False.
    ''' </summary>
    Private Function GetPlanetTenanted(sPlanetName As String) As Boolean
        Dim dtRow() As DataRow = Nothing
        dtRow = dtPlanet.Select("StL='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Collects the cusps whose Sub column names this planet and turns labels such as "1st" or
    ''' "7th" into bare numbers, each preceded by a comma. A sub lord of cusps 1 and 7 gives ",1,7";
    ''' Clr later removes the leading comma.
    ''' </summary>
    Private Function GetCLSs(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        Dim strReturn As String = ""
        dtRow = dtblCusps.Select("Sub='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            For i = 0 To dtRow.Length - 1
                strReturn = strReturn + "," + dtRow(i)(0).ToString.Replace("st", "").Replace("nd", "").Replace("rd", "").Replace("th", "")
            Next
            Return strReturn
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Works like GetCLSs but matches the Star column; IntLoad uses it only when GetCLSs finds
    ''' nothing.
    ''' </summary>
    Private Function GetCLStars(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        Dim strReturn As String = ""
        dtRow = dtblCusps.Select("Star='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            For i = 0 To dtRow.Length - 1
                strReturn = strReturn + "," + dtRow(i)(0).ToString.Replace("st", "").Replace("nd", "").Replace("rd", "").Replace("th", "")
            Next
            Return strReturn
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' iSNo is 1-based: sign 1 gives "Ma", sign 5 "Su" and sign 12 "Ju". A value outside 1 to 12
    ''' throws on the array index.
    ''' </summary>
    Private Function GetLordFromSignNo(ByVal iSNo As Integer) As String
        Dim strSignLord As String = "Ma,Ve,Me,Mo,Su,Me,Ve,Ma,Ju,Sa,Sa,Ju"
        Dim arSignLord() = strSignLord.Split(",")
        Return arSignLord(iSNo - 1)
    End Function


    ''' <summary>
    ''' The dropdown index is taken as a row index into dtblCusps, so both must list cusps in the
    ''' same order. Column 3 of that row is the cuspal sub lord planet. Any exception from the
    ''' lookup or the promise build is caught and ignored.
    ''' </summary>
    Private Sub ddlCSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSL.SelectedIndexChanged

        Try
            If dtPromise.Rows.Count > 0 Then
                dtPromise.Rows.Clear()
            End If

        Catch ex As Exception

        End Try

        Try
            Dim iIndex As Int32 = ddlCSL.SelectedIndex
            Dim sCLS = dtblCusps.Rows(iIndex)(3)
            CalculatePromise(sCLS)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ddlCSLAsPlanet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSLAsPlanet.SelectedIndexChanged
        ' The item's text is used directly as the planet name for the dtPlanet and dtFinal
        ' lookups.
        Dim sCLS As String = ddlCSLAsPlanet.SelectedItem
        CalculatePromise(sCLS)
    End Sub

    ''' <summary>
    ''' Writes rows in a fixed order: 0 Step-1 header, 1 CLS, 2 Step-2 header, 3 Star Lord, 4 Conj,
    ''' and then ThirdStep adds 5 Step-3 header, 6 Sub Lord, 7 Conj and 8 Aspect. btnText_Click
    ''' reads rows 1, 3, 4 and 6 by index, so this order must be kept.
    ''' </summary>
    Private Sub CalculatePromise(sCLS As String)
        Dim dtROws() As DataRow = Nothing
        Dim drPromise As DataRow = Nothing
        Dim strCSL_StarLord = ""
        Dim strCSL_SubLord = ""
        Dim strConjPlanet = ""

        Try
            If dtPromise.Rows.Count > 0 Then
                dtPromise.Rows.Clear()
            End If
        Catch ex As Exception

        End Try

        If Not IsNothing(dtPromise) Then

            drPromise = dtPromise.NewRow()
            drPromise(0) = "Step - 1" ' Step header
            dtPromise.Rows.Add(drPromise)
            drPromise = dtPromise.NewRow()
            drPromise(0) = "CLS" ' Cupsal planet
            drPromise(1) = sCLS ' Cupsal planet
            drPromise(2) = GetPlanetDetails(sCLS) ' Cupsal planet detail 
            dtPromise.Rows.Add(drPromise)
            ' If the planet has no dtPlanet row, the star and sub lords stay "", and the lookups
            ' that follow return empty details.
            dtROws = dtPlanet.Select("Planet='" & sCLS & "'")
            If dtROws.Length > 0 Then
                strCSL_StarLord = dtROws(0)(2)
                strCSL_SubLord = dtROws(0)(3)
            End If

            drPromise = dtPromise.NewRow()
            drPromise(0) = "Step - 2" ' Step header
            dtPromise.Rows.Add(drPromise)

            drPromise = dtPromise.NewRow()
            drPromise(0) = "Star Lord of CLS" ' Star Lord
            drPromise(1) = strCSL_StarLord ' Star Lord
            drPromise(2) = GetPlanetDetails(strCSL_StarLord) ' Star Lord detail
            dtPromise.Rows.Add(drPromise)

            drPromise = dtPromise.NewRow()
            drPromise(0) = "Conj." ' Conjunctions
            drPromise(1) = GetPlanetConj(strCSL_StarLord) ' Conjunctions
            ' The conjunction list is split on commas so that each name can be joined with its own
            ' detail string, forming "name - details; " pieces.
            Dim arrConjPlan = CStr(drPromise(1)).Split(",")
            For Each strPlanet In arrConjPlan
                strConjPlanet += strPlanet & " - " & GetPlanetDetails(strPlanet) & "; "
            Next
            drPromise(2) = strConjPlanet ' Conjunctions detail
            dtPromise.Rows.Add(drPromise)

            ' ThirdStep appends its rows after these; the grid is bound only once all steps are
            ' written.
            ThirdStep(strCSL_SubLord)

            dgPromise.DataSource = dtPromise
        End If
    End Sub

    ''' <summary>
    ''' For a sub lord other than Ra or Ke that is tenanted, its own star lord takes its place in
    ''' the detail, conjunction and aspect lookups, and the row shows both names. For example, a
    ''' tenanted Ju whose star lord is Me shows "Ju/Me" with Me's details; btnText_Click splits this
    ''' on "/".
    ''' </summary>
    Private Sub ThirdStep(sCLS_SubLord As String)
        Dim strTenanted_StarLord = ""
        Dim strCSL_SubLord = sCLS_SubLord
        Dim strCSL_SubLord_Detail = sCLS_SubLord
        Dim strConjPlanet As String = ""
        Dim strAspectPlanet As String = ""
        Dim dtROws() As DataRow = Nothing
        Dim drPromise As DataRow = dtPromise.NewRow()

        Dim isTenantedCheck As Boolean = True

        drPromise(0) = "Step - 3" ' Step header
        dtPromise.Rows.Add(drPromise)

        ' Ra and Ke skip the tenancy substitution and are always described as themselves.
        If sCLS_SubLord = "Ra" Then
            isTenantedCheck = False
        End If
        If sCLS_SubLord = "Ke" Then
            isTenantedCheck = False
        End If

        If isTenantedCheck Then
            If Not GetPlanetTenanted(sCLS_SubLord) Then ' If TENANTED
                dtROws = dtPlanet.Select("Planet='" & sCLS_SubLord & "'")
                If dtROws.Length > 0 Then
                    strTenanted_StarLord = dtROws(0)(2)
                    strCSL_SubLord_Detail = strTenanted_StarLord
                    strCSL_SubLord = sCLS_SubLord & "/" & strTenanted_StarLord
                End If
            End If
        End If
        drPromise = dtPromise.NewRow()

        drPromise(0) = "Sub Lord of CLS" ' Sub Lord
        drPromise(1) = strCSL_SubLord ' Sub Lord
        drPromise(2) = GetPlanetDetails(strCSL_SubLord_Detail) ' Sub Lord detail 
        dtPromise.Rows.Add(drPromise)


        drPromise = dtPromise.NewRow()

        drPromise(0) = "Conj." ' Conjunctions
        ' Conjunctions and aspects follow the substituted planet, not necessarily the sub lord
        ' named in the row above.
        drPromise(1) = GetPlanetConj(strCSL_SubLord_Detail) ' Conjunctions
        Dim arrConjPlan = CStr(drPromise(1)).Split(",")
        For Each strPlanet In arrConjPlan
            strConjPlanet += strPlanet & " - " & GetPlanetDetails(strPlanet) & "; "
        Next
        drPromise(2) = strConjPlanet
        strConjPlanet = ""
        dtPromise.Rows.Add(drPromise)


        drPromise = dtPromise.NewRow()

        drPromise(0) = "Aspect" ' Aspects
        drPromise(1) = GetPlanetAspect(strCSL_SubLord_Detail) ' Aspects
        Dim arrAspPlan = CStr(drPromise(1)).Split(",")
        For Each strPlanet In arrAspPlan
            strAspectPlanet += strPlanet & " - " & GetPlanetDetails(strPlanet) & "; "
        Next
        drPromise(2) = strAspectPlanet ' Aspects detail 
        dtPromise.Rows.Add(drPromise)

    End Sub

    ''' <summary>
    ''' Returns the planet's Conj value written by CalculateConjunction, such as "Ma,Ve,", or ""
    ''' when the planet is missing or has no conjunction. It depends on that column already having
    ''' been added.
    ''' </summary>
    Private Function GetPlanetConj(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        dtRow = dtPlanetRashi.Select("Pl='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            If Not IsDBNull(dtRow(0)("Conj")) Then
                Return dtRow(0)("Conj")
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns the PLAs value from the planet's copied rashi row, or "" when the planet has no row.
    ''' </summary>
    Private Function GetPlanetAspect(sPlanetName As String) As String
        Dim dtRow() As DataRow = Nothing
        dtRow = dtPlanetRashi.Select("Pl='" & sPlanetName & "'")
        If dtRow.Length > 0 Then
            Return dtRow(0)("PLAs")
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Builds " + [cusps], (placement), ownership" for an untenanted planet and "(placement),
    ''' ownership" for a tenanted one. With CSLs ",1,7", Occp "5" and Owner "2,7", an untenanted
    ''' planet gives " + [,1,7], (5), 2,7". GetPlanetPlaced_Owner depends on exactly these bracket
    ''' and parenthesis markers.
    ''' </summary>
    Private Function GetPlanetDetails(sPlanetName As String) As String
        Dim dtROws() As DataRow = Nothing
        Dim strUntented = ""
        Dim strPlacedOwner = ""
        dtROws = dtFinal.Select("Planet='" & sPlanetName & "'")
        If dtROws.Length > 0 Then
            If Boolean.Parse(dtROws(0)(2)) Then
                strUntented = " + [" & dtROws(0)(3) & "], "
            End If
            strPlacedOwner = "(" & dtROws(0)(4) & "), " & dtROws(0)(5)
            Return strUntented & strPlacedOwner
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' For "Marriage", lists cusps 1 to 12 with 2, 7 and 11 pre-checked; any other choice leaves
    ''' the list empty. Item position i stands for cusp i+1 in getSignificators.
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
        End If
    End Sub

    ''' <summary>
    ''' The grid is bound to this local table rather than to the field of the same name, and the
    ''' table gets one row per checked cusp.
    ''' </summary>
    Private Sub getSignificators()
        Dim dtSignificator = New DataTable
        dtSignificator.Columns.Add("Cusp")
        dtSignificator.Columns.Add("Occ")
        dtSignificator.Columns.Add("OccStar")
        dtSignificator.Columns.Add("Own")
        dtSignificator.Columns.Add("OwnStar")
        dtSignificator.Columns.Add("Conj")
        dtSignificator.Columns.Add("Asp")

        For index = 0 To chkLstCSL.Items.Count - 1
            If chkLstCSL.GetItemChecked(index) Then
                ' The item index selects both the cusp number (index+1) and the house table
                ' (index), so the checklist and dsHouses must share house order.
                CalculateSignificators(index + 1, dsHouses.Tables(index), dtSignificator)

            End If
        Next
        dgSignificator.DataSource = dtSignificator

    End Sub
    ''' <summary>
    ''' Row 0 of the house table gives the owner, and every row tagged "Occupant" adds an occupant.
    ''' Each list also gathers the planets lying in their stars. Conj is then looked up for the
    ''' whole set, and Asp for that set plus its conjunctions. The row is appended to dtSignfi, and
    ''' the same table is returned.
    ''' </summary>
    Private Function CalculateSignificators(ByVal iCusp As Integer, dt As DataTable, dtSignfi As DataTable) As DataTable
        Dim strOwner = ""
        Dim strOccupant = ""
        Dim strOccupantStar = ""
        Dim strConjPlan = ""
        Dim strAspectPlan = ""


        Dim drSignfi = dtSignfi.NewRow
        ' Assumes the house table's first row holds the owner in column 1.
        strOwner = dt.Rows(0).Item(1)
        drSignfi(0) = iCusp
        drSignfi(3) = strOwner
        drSignfi(4) = GetPlanetsInStar(strOwner)
        For Each row As Object In dt.Rows
            If row.Item(0) = "Occupant" Then
                strOccupant += addCommaInLast(row.Item(1))
                strOccupantStar += addCommaInLast(GetPlanetsInStar(row.Item(1)))
            End If
        Next
        drSignfi(1) = strOccupant
        drSignfi(2) = strOccupantStar

        ' Conj and Asp follow this cusp's own occupants, owner and the planets in their stars.
        strConjPlan = addCommaInLast(drSignfi(1)) + addCommaInLast(drSignfi(2)) + addCommaInLast(drSignfi(3)) + addCommaInLast(drSignfi(4))
        drSignfi(5) = GetPlanetsConjuntion(strConjPlan)
        ' Aspects are looked up for the base planets and also for every planet conjunct with them.
        strAspectPlan = addCommaInLast(strConjPlan) + drSignfi(5)
        drSignfi(6) = GetPlanetsAspect(strAspectPlan)


        dtSignfi.Rows.Add(drSignfi)
        Return dtSignfi
    End Function

    ''' <summary>
    ''' Adds a comma only to non-blank text, so empty parts join without stray separators: "Ma"
    ''' becomes "Ma," while "" stays "".
    ''' </summary>
    Private Function addCommaInLast(ByVal vItem As String) As String
        If vItem.Trim.Length > 0 Then
            Return vItem & ","
        Else
            Return vItem
        End If

    End Function

    ''' <summary>
    ''' Each comma entry adds its Conj value plus a comma in front of what has been gathered so far,
    ''' so the result lists later entries first. Entries that find nothing still add a bare comma.
    ''' </summary>
    Private Function GetPlanetsConjuntion(sPlanets As String) As String
        Dim strConj = ""
        If sPlanets.Trim.Length > 0 Then
            Dim arr = sPlanets.Split(",")
            For Each str As String In arr
                strConj = GetPlanetConj(str) & "," & strConj
            Next
        End If
        Return strConj
    End Function

    ''' <summary>
    ''' Uses the same front-prepending join as GetPlanetsConjuntion, but with each entry's aspect
    ''' value.
    ''' </summary>
    Private Function GetPlanetsAspect(sPlanets As String) As String
        Dim strConj = ""
        If sPlanets.Trim.Length > 0 Then
            Dim arr = sPlanets.Split(",")
            For Each str As String In arr
                strConj = GetPlanetAspect(str) & "," & strConj
            Next
        End If
        Return strConj
    End Function


    ''' <summary>
    ''' Lists the planets whose star lord is this planet, each followed by a comma, for example
    ''' "Mo,Ke,", or "" when there are none.
    ''' </summary>
    Private Function GetPlanetsInStar(sPlanetName As String) As String
        Dim strOccupants As String = ""

        Dim dtRowPS() As DataRow = dtPlanetStar.Select("Star='" & sPlanetName & "'")
        For Each dr As DataRow In dtRowPS
            strOccupants += dr(0) + ","
        Next
        Return strOccupants
    End Function

    Private Sub btnSignificator_Click(sender As Object, e As EventArgs) Handles btnSignificator.Click
        getSignificators()

    End Sub

    ''' <summary>
    ''' Expects CalculatePromise to have filled dtPromise for the current selection, because it
    ''' reads rows 1, 3, 4 and 6 by index and would throw on a shorter table. Each detail string is
    ''' split into untenanted cusps, placement and ownership, and then one paragraph is written for
    ''' the CSL, its star lord, the star lord's conjunctions and the sub lord.
    ''' </summary>
    Private Sub btnText_Click(sender As Object, e As EventArgs) Handles btnText.Click
        Dim bIsStarLord As Boolean = False
        Dim strCSL = ""
        Dim strSL_NAME = ""
        Dim strSL_PlacedOh = ""
        Dim strSL_OwnedOh = ""
        Dim strSL_ConjPlan = ""
        Dim strSSL_NAME = ""
        Dim strSSL_PlacedOh = ""
        Dim strSSL_OwnedOh = ""
        Dim ssl_Details = ""
        Dim strSL_Untenanted = ""
        Dim arSubLord(9) As String

        Dim ssl_Untenanted = ""
        Dim ssl_PlacedOh = ""
        Dim ssl_OwnedOh = ""
        Dim ssl_SubPlacedOh = ""
        Dim strSSL_AspectPlan = ""

        Dim srPlaceOwnOh() As String = New String(3) {}

        ' The selected cusp is used only as a label in the first sentence.
        strCSL = ddlCSL.SelectedItem
        strSL_NAME = dtPromise.Rows(1)(1) 'CSL
        strSL_PlacedOh = dtPromise.Rows(1)(2) 'CSL house
        strSL_OwnedOh = dtPromise.Rows(1)(2) 'CSL owned house

        strSSL_NAME = dtPromise.Rows(3)(1) 'Star lord of CSL
        strSSL_PlacedOh = dtPromise.Rows(3)(2) 'Star lord house
        strSSL_OwnedOh = dtPromise.Rows(3)(2) 'Star lord owned house 


        ' The array from GetPlanetPlaced_Owner always has four slots, so the length checks pass.
        ' Slots that stay Nothing have Len 0 and join as "", which leaves their sentences out.
        srPlaceOwnOh = GetPlanetPlaced_Owner(strSL_PlacedOh)
        If srPlaceOwnOh.Length > 0 Then
            strSL_Untenanted = srPlaceOwnOh(0)
            strSL_PlacedOh = srPlaceOwnOh(1)
            If srPlaceOwnOh.Length > 1 Then
                strSL_OwnedOh = srPlaceOwnOh(2)
            End If
        End If

        sText = strCSL & " cuspal sub lord is " & strSL_NAME & "."
        sText += vbNewLine

        If Len(strSL_Untenanted) > 0 Then
            sText += "It is untented and gives results of " & strSL_Untenanted & " house/s."
            sText += vbNewLine
        End If
        sText += "It is placed in " & strSL_PlacedOh & " house"
        If Len(strSL_OwnedOh) > 0 Then
            sText += " and lord of " & strSL_OwnedOh & " house/s."
        Else
            sText += "."
        End If
        sText += vbNewLine
        sText = sText & vbNewLine


        ' The first slot here is the star lord's untenanted cusp list, held in strSSL_AspectPlan
        ' for the sentence below.
        srPlaceOwnOh = GetPlanetPlaced_Owner(strSSL_PlacedOh)
        If srPlaceOwnOh.Length > 0 Then
            strSSL_AspectPlan = srPlaceOwnOh(0)
            strSSL_PlacedOh = srPlaceOwnOh(1)
            If srPlaceOwnOh.Length > 1 Then
                strSSL_OwnedOh = srPlaceOwnOh(2)
            End If
        End If

        sText += strSL_NAME & " is in star of " & strSSL_NAME & "."
        sText += vbNewLine
        If Len(strSSL_AspectPlan) > 0 Then
            sText += "It is untented and gives results of " & strSSL_AspectPlan & " house/s."
            sText += vbNewLine

        End If
        sText += strSSL_NAME & " is placed in " + strSSL_PlacedOh & " house"
        If Len(strSSL_OwnedOh) > 0 Then
            sText += " and lord of " & strSSL_OwnedOh & " house/s."
        Else
            sText += "."
        End If
        sText += vbNewLine
        sText = sText & vbNewLine  ' Line Feed...


        ' Row 4 holds the raw conjunction list such as "Ma,Ve,"; RemoveEmptyEntries drops the
        ' empty piece after the trailing comma.
        strSL_ConjPlan = dtPromise.Rows(4)(1) 'Star lord's conjunction planets
        If Len(strSL_ConjPlan) > 0 Then
            Dim arConPlan = strSL_ConjPlan.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            For Each strConjPlanet In arConPlan
                ' Each conjunct planet's detail string is rebuilt from dtFinal and parsed the same
                ' way as above.
                srPlaceOwnOh = GetPlanetPlaced_Owner(GetPlanetDetails(strConjPlanet))
                If srPlaceOwnOh.Length > 0 Then
                    ssl_Untenanted = srPlaceOwnOh(0)
                    ssl_PlacedOh = srPlaceOwnOh(1)
                    If srPlaceOwnOh.Length > 1 Then
                        ssl_OwnedOh = srPlaceOwnOh(2)
                    End If

                End If

                sText += strSSL_NAME & " is in conjuntion with " & strConjPlanet & "." & vbNewLine
                sText += strConjPlanet & " is placed in " & ssl_PlacedOh & " house"
                If Len(ssl_OwnedOh) > 0 Then
                    sText += " and lord of " & ssl_OwnedOh & " house/s."
                Else
                    sText += "."
                End If

            Next
        End If
        sText = sText & vbNewLine  ' Line Feed...

        ' Row 6 holds the sub lord, or "Sub/Star" when ThirdStep substituted it. For "Ju/Me",
        ' arSubLord(3) becomes "Ju", the name becomes "Me" and bIsStarLord is set; row 6's detail
        ' column already describes Me.
        strSSL_AspectPlan = dtPromise.Rows(6)(1) 'Sub lord of CSL
        ssl_Details = dtPromise.Rows(6)(2) 'Sub lord of CSL detail

        If Len(strSSL_AspectPlan) > 0 Then
            If strSSL_AspectPlan.Split("/").Length > 1 Then
                arSubLord(3) = strSSL_AspectPlan.Split("/")(0)
                strSSL_AspectPlan = strSSL_AspectPlan.Split("/")(1)
                bIsStarLord = True
            End If
        End If

        srPlaceOwnOh = GetPlanetPlaced_Owner(ssl_Details)
        If srPlaceOwnOh.Length > 0 Then
            ssl_Untenanted = srPlaceOwnOh(0)
            ssl_SubPlacedOh = srPlaceOwnOh(1)
            If srPlaceOwnOh.Length > 1 Then
                ssl_OwnedOh = srPlaceOwnOh(2)
            End If

        End If
        If bIsStarLord Then
            sText += strSL_NAME & " is in sub of " & arSubLord(3) & ". but it is tented so star lord " & strSSL_AspectPlan &
                         " gives result."
            sText += vbNewLine
        Else
            sText += strSL_NAME & " is in sub of " & strSSL_AspectPlan & "."
            sText += vbNewLine
        End If
        If Len(ssl_Untenanted) > 0 Then
            sText += "It is untented and gives results of " & ssl_Untenanted & " house/s."
            sText += vbNewLine
        End If


        sText += strSSL_AspectPlan & " is placed in " & ssl_SubPlacedOh & " house."
        If Len(ssl_OwnedOh) > 0 Then
            sText += "and lord of " & ssl_OwnedOh & " house/s."
        Else
            sText += "."
        End If
        sText += vbNewLine
        sText = sText & vbNewLine  ' Line Feed...
        If Len(sText) > 0 Then
            Description.Show()
        End If
    End Sub

    ''' <summary>
    ''' Trims the text and removes one leading comma. If the only comma left is then at position 0,
    ''' it removes that too, so ",1,7" becomes "1,7" and ",,5" becomes "5". Text of one character,
    ''' such as ",", is kept as it is.
    ''' </summary>
    Private Function Clr(strT As String) As String
        If Len(strT) > 0 Then
            strT = strT.Trim
            If Len(strT) > 1 Then
                If strT.IndexOf(",") = 0 Then
                    strT = strT.Substring(1)
                End If
            End If
            If Len(strT) > 1 Then
                If strT.LastIndexOf(",") = 0 Then
                    strT = strT.Substring(1)
                End If
            End If
        End If
        Clr = strT
    End Function
    ''' <summary>
    ''' Reverses GetPlanetDetails, filling slot 0 with the bracketed cusps, slot 1 with the
    ''' parenthesized placement and slot 2 with the rest. " + [,1,7], (5), 2,7" gives "1,7", " 5"
    ''' and " 2,7" (the last two keep a leading space). A tenanted "(5), 2,7" leaves slot 0 Nothing
    ''' and gives "5" and " 2,7". Text with no markers goes wholly into slot 2.
    ''' </summary>
    Private Function GetPlanetPlaced_Owner(strT As String) As String()
        Dim ar() As String
        Dim strTemp As String = ""
        Dim arrTemp() As String = New String(3) {}
        If Len(strT) > 0 Then
            If strT.Contains("[") Then
                ' Splitting on "]" separates the cusp list from the placement and ownership text;
                ' the "[" and "+" markers are removed before Clr.
                ar = strT.Split("]")
                If ar.Length > 0 Then
                    strTemp = ar(0).Replace("[", "").Replace("+", "")
                End If
                arrTemp(0) = Clr(strTemp)
                If ar.Length > 1 Then
                    strTemp = ar(1)
                End If
                If strTemp.Contains("(") Then
                    ar = strTemp.Split(")")
                    If ar.Length > 0 Then
                        strTemp = ar(0).Replace("(", "")
                    End If
                    arrTemp(1) = Clr(strTemp)
                    If ar.Length > 1 Then
                        strTemp = ar(1)
                    End If
                    arrTemp(2) = Clr(strTemp)
                End If
            Else
                ' Unlike the bracketed branch, the placement here is not passed through Clr.
                If strT.Contains("(") Then
                    ar = strT.Split(")")
                    If ar.Length > 0 Then
                        strTemp = ar(0).Replace("(", "")
                    End If
                    arrTemp(1) = strTemp
                    If ar.Length > 1 Then
                        strTemp = ar(1)
                    End If
                    arrTemp(2) = Clr(strTemp)
                Else
                    arrTemp(2) = Clr(strT)
                End If
            End If
        End If
        GetPlanetPlaced_Owner = arrTemp
    End Function

End Class
