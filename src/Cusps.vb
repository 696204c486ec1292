''' <summary>
''' A Windows form for cusp lookups. It loads the non-blank lines of CuspsSignificators.txt from the
''' application folder into ArrCuspSignificators, once on load and again on Refresh. For a cusp
''' number or a planet, it looks up the planet in FrmMain's dtSTMain and dtPlanet tables and shows
''' the paired columns and the aspect text in labels and in a four-row details grid. The Go button
''' also builds a three-by-three grid from the three planet columns of the chosen cusp row. Every
''' lookup reads a copy of a FrmMain table.
''' </summary>
Public Class Cusps
    ''' <summary>
    ''' Holds at most 201 entries, indices 0 to 200. A file with more non-blank lines raises
    ''' IndexOutOfRangeException on the 202nd line. Each stored entry keeps the vbCrLf added while
    ''' reading.
    ''' </summary>
    Public ArrCuspSignificators(0 To 200) As String
    ''' <summary>
    ''' These are form-level tables that are rebuilt on each use. dtCusps is this form's own
    ''' co-ruler table and is separate from FrmMain.dtCusps.
    ''' </summary>
    Dim dtCuspsDetails, dtCusps, dtCuspsDesc As DataTable
    Private Sub LoadCuspDescription()
        dtCuspsDesc = New DataTable
        dtCuspsDesc.Columns.Add("CSL-STL")
        dtCuspsDesc.Columns.Add("Description")
    End Sub
    Private Sub Cusps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgCusps.DataSource = FrmMain.dtCusps

        Dim pth As String
        pth = My.Application.Info.DirectoryPath

        Dim fn = System.IO.Path.Combine(pth, "CuspsSignificators.txt")
        Dim strdata As String
        Dim cntr As Integer = 0

        If System.IO.File.Exists(fn) = True Then
            Dim objReader As New System.IO.StreamReader(fn)

            ' Peek returns -1 at the end of the stream, so the loop reads until the last line.
            Do While objReader.Peek() <> -1
                strdata = objReader.ReadLine() + vbCrLf
                ' Trim drops the appended vbCrLf, so blank lines are not stored.
                If strdata.Trim.Length > 0 Then
                    ' cntr counts only stored lines, so blank lines leave no gaps in the array.
                    ArrCuspSignificators(cntr) = strdata
                    cntr = cntr + 1
                End If

            Loop
            objReader.Close()
        Else
            MsgBox("File Does Not Exist..")

        End If
    End Sub

    ''' <summary>
    ''' This button and btnLookup switch the grid between two FrmMain tables without copying them.
    ''' </summary>
    Private Sub btnCusps_Click(sender As Object, e As EventArgs) Handles btnCusps.Click
        dgCusps.DataSource = FrmMain.dtCusps
    End Sub

    Private Sub btnLookup_Click(sender As Object, e As EventArgs) Handles btnLookup.Click
        dgCusps.DataSource = FrmMain.dtLookUp
    End Sub

    Private Sub dgCusps_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgCusps.CellContentClick, dgCuspLordStarLord.CellContentClick
    End Sub

    Private Sub ddlCSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddlCSL.SelectedIndexChanged
    End Sub

    Private Sub ddlCSL_SelectedValueChanged(sender As Object, e As EventArgs) Handles ddlCSL.SelectedValueChanged
    End Sub
    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Dim dtCusp As DataTable
        Dim index As Integer
        Dim drcsl, drSTLordDetails() As DataRow
        Dim strPl, strCSLSignId, strCSLStarId, strCSLSubId, strCSLAspects As String
        drSTLordDetails = Nothing
        strCSLSignId = "" : strCSLStarId = "" : strCSLSubId = "" : strCSLAspects = ""
        ' ddlCSL.Text is a one-based cusp number converted implicitly to Integer. For example, "3"
        ' gives index 2, the third row. Text that is not a number throws.
        index = ddlCSL.Text - 1
        ' Copies are used so that Select and row reads never touch the tables FrmMain holds.
        dtCusp = FrmMain.dtCusps.Copy
        Dim dtSTlord = FrmMain.dtSTMain.Copy
        drcsl = dtCusp.Rows(index)
        ' Column 3 of the cusp row is the planet name used as the "Pl" key in both lookups below.
        strPl = drcsl(3).ToString
        drSTLordDetails = dtSTlord.Select("Pl='" + strPl + "'")


        ' Only the first match is used. Its columns 0 to 5 are joined in pairs with a space. With
        ' no match, the labels keep their earlier text and empty strings go to SetCuspDetails.
        If drSTLordDetails.Length > 0 Then
            strCSLSignId = drSTLordDetails(0)(1)
            strCSLSignId = drSTLordDetails(0)(0) + " " + drSTLordDetails(0)(1)
            lblCsl.Text = strCSLSignId

            strCSLStarId = drSTLordDetails(0)(2) + " " + drSTLordDetails(0)(3)
            lblStarLord.Text = strCSLStarId

            strCSLSubId = drSTLordDetails(0)(4) + " " + drSTLordDetails(0)(5)
            lblSubLord.Text = strCSLSubId
        End If
        Dim dtplanet = FrmMain.dtPlanet
        Dim dtpaspects = dtplanet.Copy

        ' The aspect text comes from the AspectOnCusp column of dtPlanet for the same planet.
        drSTLordDetails = dtpaspects.Select("Pl='" + strPl + "'")
        If drSTLordDetails.Length > 0 Then
            strCSLAspects = drSTLordDetails(0)("AspectOnCusp")
            lblAspects.Text = strCSLAspects
        End If
        SetCuspDetails(strCSLSignId, strCSLStarId, strCSLSubId, strCSLAspects)

        ' Must run before NewRow, because NewRow takes the column layout from the new table. It
        ' also drops the co-ruler rows from any earlier click.
        GetCuspCoRulerDT()
        Dim drCoRuler, drCoRuler2, drCoRuler3 As DataRow
        drCoRuler = dtCusps.NewRow
        drCoRuler2 = dtCusps.NewRow
        drCoRuler3 = dtCusps.NewRow

        ' Columns 1, 2 and 3 of the cusp row fill grid columns 0, 1 and 2. For each matched
        ' planet, the three new rows get columns 0-1, 2-3 and 4-5. Without a match, the first row
        ' shows the raw planet name and the other two rows stay empty.
        drCoRuler(0) = drcsl(1) 'sign 1
        drSTLordDetails = dtSTlord.Select("Pl='" + drcsl(1) + "'")
        If drSTLordDetails.Length > 0 Then
            drCoRuler(0) = drSTLordDetails(0)(0) + " " + drSTLordDetails(0)(1)
            drCoRuler2(0) = drSTLordDetails(0)(2) + " " + drSTLordDetails(0)(3)
            drCoRuler3(0) = drSTLordDetails(0)(4) + " " + drSTLordDetails(0)(5)
        End If
        drCoRuler(1) = drcsl(2) ' sign 2
        drSTLordDetails = dtSTlord.Select("Pl='" + drcsl(2) + "'")
        If drSTLordDetails.Length > 0 Then
            drCoRuler(1) = drSTLordDetails(0)(0) + " " + drSTLordDetails(0)(1)
            drCoRuler2(1) = drSTLordDetails(0)(2) + " " + drSTLordDetails(0)(3)
            drCoRuler3(1) = drSTLordDetails(0)(4) + " " + drSTLordDetails(0)(5)
        End If
        drCoRuler(2) = drcsl(3)
        drSTLordDetails = dtSTlord.Select("Pl='" + drcsl(3) + "'")
        If drSTLordDetails.Length > 0 Then
            drCoRuler(2) = drSTLordDetails(0)(0) + " " + drSTLordDetails(0)(1)
            drCoRuler2(2) = drSTLordDetails(0)(2) + " " + drSTLordDetails(0)(3)
            drCoRuler3(2) = drSTLordDetails(0)(4) + " " + drSTLordDetails(0)(5)
        End If
        dtCusps.Rows.Add(drCoRuler)
        dtCusps.Rows.Add(drCoRuler2)
        dtCusps.Rows.Add(drCoRuler3)
        ' The grid is rebound to the newly built table on each click.
        dgCuspCoRuler.DataSource = dtCusps
    End Sub

    ''' <summary>
    ''' Creates a new three-column table; the rows are added by btnGo_Click.
    ''' </summary>
    Private Sub GetCuspCoRulerDT()
        dtCusps = New DataTable("Cusps")
        dtCusps.Columns.Add("Sign")
        dtCusps.Columns.Add("Star")
        dtCusps.Columns.Add("Sub")
    End Sub
    ''' <summary>
    ''' Same lookup as btnGo_Click, but keyed by the planet chosen in ddlPlanet and without the
    ''' co-ruler grid.
    ''' </summary>
    Private Sub btnGoPlanet_Click(sender As Object, e As EventArgs) Handles btnGoPlanet.Click
        Dim drSTLordDetails() As DataRow
        drSTLordDetails = Nothing
        Dim strCSLSignId, strCSLStarId, strCSLSubId, strCSLAspects As String
        strCSLSignId = "" : strCSLStarId = "" : strCSLSubId = "" : strCSLAspects = ""

        Dim dtSTlord = FrmMain.dtSTMain.Copy

        drSTLordDetails = dtSTlord.Select("Pl='" + ddlPlanet.Text + "'")

        If drSTLordDetails.Length > 0 Then
            strCSLSignId = drSTLordDetails(0)(1)
            strCSLSignId = drSTLordDetails(0)(0) + " " + drSTLordDetails(0)(1)
            lblCsl.Text = strCSLSignId

            strCSLStarId = drSTLordDetails(0)(2) + " " + drSTLordDetails(0)(3)
            lblStarLord.Text = strCSLStarId

            strCSLSubId = drSTLordDetails(0)(4) + " " + drSTLordDetails(0)(5)
            lblSubLord.Text = strCSLSubId
        End If

        Dim dtplanet = FrmMain.dtPlanet
        Dim dtpaspects = dtplanet.Copy

        drSTLordDetails = dtpaspects.Select("Pl='" + ddlPlanet.Text + "'")
        If drSTLordDetails.Length > 0 Then
            strCSLAspects = drSTLordDetails(0)("AspectOnCusp")
            lblAspects.Text = strCSLAspects
        End If
        SetCuspDetails(strCSLSignId, strCSLStarId, strCSLSubId, strCSLAspects)
    End Sub

    ''' <summary>
    ''' Builds a new two-column table on each call, with four fixed rows in this order: the sign
    ''' pair, the star pair, the sub pair and the aspects. It then binds the table to dgCuspDetails.
    ''' </summary>
    Private Sub SetCuspDetails(cusp As String, starlord As String, sublord As String, aspect As String)
        dtCuspsDetails = New DataTable
        Dim drRow As DataRow = Nothing
        dtCuspsDetails.Columns.Add("Name")
        dtCuspsDetails.Columns.Add("Details")
        drRow = dtCuspsDetails.NewRow
        drRow(0) = "Cusp Sub Lord"
        drRow(1) = cusp

        dtCuspsDetails.Rows.Add(drRow)
        drRow = dtCuspsDetails.NewRow
        drRow(0) = "Star Lord of CSL"
        drRow(1) = starlord
        dtCuspsDetails.Rows.Add(drRow)

        drRow = dtCuspsDetails.NewRow
        drRow(0) = "Sub Lord of CSL"
        drRow(1) = sublord
        dtCuspsDetails.Rows.Add(drRow)

        drRow = dtCuspsDetails.NewRow
        drRow(0) = "Aspects"
        drRow(1) = aspect
        dtCuspsDetails.Rows.Add(drRow)
        Me.dgCuspDetails.DataSource = dtCuspsDetails
    End Sub

    Private Sub btnCheckContext_Click(sender As Object, e As EventArgs) Handles btnCheckContext.Click

    End Sub

    ''' <summary>
    ''' Repeats the file read from Cusps_Load without rebinding any grid. cntr restarts at 0, so
    ''' entries are overwritten from the start. If the file now has fewer lines, the later entries
    ''' keep their earlier values.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim pth As String
        pth = My.Application.Info.DirectoryPath

        Dim fn = System.IO.Path.Combine(pth, "CuspsSignificators.txt")
        Dim strdata As String
        Dim cntr As Integer = 0

        If System.IO.File.Exists(fn) = True Then
            Dim objReader As New System.IO.StreamReader(fn)

            Do While objReader.Peek() <> -1
                strdata = objReader.ReadLine() + vbCrLf
                If strdata.Trim.Length > 0 Then
                    ArrCuspSignificators(cntr) = strdata
                    cntr = cntr + 1
                End If

            Loop
            objReader.Close()
        Else
            MsgBox("File Does Not Exist..")
        End If
    End Sub
End Class
