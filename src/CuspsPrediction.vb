' A form that shows the main window's cusp table in a grid and, on load, reads the non-blank lines
' of CuspsSignificators.txt from the application folder into a fixed string array. The Go handler
' takes the first cusp row and looks up its planets in copies of the main window's star and planet
' tables. It fills a four-row name/value details table, then rebuilds this form's own dtCusps
' field and adds three rows to it. GetCuspCoRulerDT must run before the NewRow calls, because it
' replaces dtCusps with a fresh table that has the Sign, Star and Sub columns.
Imports System.IO

Public Class CuspsPrediction

    ''' <summary>
    ''' Holds the significator lines read on load, at indices 0 to 200 in file order.
    ''' </summary>
    Public ArrCuspSignificators(200) As String
    Dim dtCuspsDetails As DataTable
    Dim dtCusps As DataTable
    Dim dtCuspsDesc As DataTable

    ''' <summary>
    ''' Builds an empty table with two columns, CSL-STL and Description.
    ''' </summary>
    Private Sub LoadCuspDescription()
        dtCuspsDesc = New DataTable()
        dtCuspsDesc.Columns.Add("CSL-STL")
        dtCuspsDesc.Columns.Add("Description")
    End Sub

    Private Sub CuspsPrediction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgCusps.DataSource = FrmMain.dtCusps
        Dim fName As String = My.Application.Info.DirectoryPath
        fName = System.IO.Path.Combine(fName, "CuspsSignificators.txt")

        If (File.Exists(fName)) Then
            Dim objReader As StreamReader
            objReader = New StreamReader(fName)

            'Read From File

            Dim count As Integer = 0

            Dim strline As String
            Do While objReader.Peek() <> -1
                ' ReadLine drops the line ending, so CR LF is added back; Trim strips it again for
                ' the blank test, so a line of "   " is skipped.
                strline = objReader.ReadLine() + vbCr + vbLf
                If strline.Trim().Length > 0 Then
                    ArrCuspSignificators(count) = strline
                    count = count + 1
                End If
            Loop
            objReader.Close()
        Else
            MsgBox("File Does Not Exist..")
        End If
    End Sub

    Private Sub btnCusps_Click(sender As Object, e As EventArgs)
        dgCusps.DataSource = FrmMain.dtCusps
    End Sub

    Private Sub btnLookup_Click(sender As Object, e As EventArgs)
        dgCusps.DataSource = FrmMain.dtLookUp
    End Sub

    Private Sub dgCusps_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgCuspLordStarLord.CellContentClick, dgCusps.CellContentClick


    End Sub

    Private Sub ddlCSL_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub ddlCSL_SelectedValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnGo_Click(sender As Object, e As EventArgs)

        ' Copies let the Select lookups below work without touching the main window's tables.
        Dim dtCusp As DataTable = FrmMain.dtCusps.Copy
        Dim dtSTMain As DataTable = FrmMain.dtSTMain.Copy

        Dim drCusp As DataRow = dtCusp.Rows(0)

        ' Column 3 of the first cusp row names the planet whose star entry and aspect are looked
        ' up.
        Dim sPl As String = drCusp(3).ToString()
        Dim drSTMain As DataRow() = dtSTMain.Select("Pl='" + sPl + "'")

        Dim sRuler As String = ""
        Dim sSecRuler As String = ""
        Dim sCSL As String = ""
        Dim sAspect As String = ""

        If drSTMain.Length > 0 Then
            ' The ruler text joins the first two columns of the first matching star row with a
            ' space.
            sRuler = drSTMain(0)(0) + " " + drSTMain(0)(1)
        End If

        ' The same variable is reused for the planet table lookup, so later code sees only the
        ' last Select result.
        drSTMain = FrmMain.dtPlanet.Copy.Select("Pl='" + sPl + "'")
        If drSTMain.Length > 0 Then
            sAspect = drSTMain(0)("AspectOnCusp")
        End If

        SetCuspDetails(sRuler, sSecRuler, sCSL, sAspect)

        GetCuspCoRulerDT()

        ' The rows hold the sign (columns 0 and 1), star (2 and 3) and sub (4 and 5) parts of each
        ' star match. Column i of each row comes from cusp column i+1.
        Dim drPl As DataRow = dtCusps.NewRow()
        Dim drSt As DataRow = dtCusps.NewRow()
        Dim drSu As DataRow = dtCusps.NewRow()

        ' Without a star match, the sign row keeps the raw planet name, and the star and sub cells
        ' stay unset.
        drPl(0) = drCusp(1)
        drSTMain = dtSTMain.Select("Pl='" + drCusp(1) + "'")
        If drSTMain.Length > 0 Then
            drPl(0) = drSTMain(0)(0) + " " + drSTMain(0)(1)
            drSt(0) = drSTMain(0)(2) + " " + drSTMain(0)(3)
            drSu(0) = drSTMain(0)(4) + " " + drSTMain(0)(5)
        End If
        drPl(1) = drCusp(2)
        drSTMain = dtSTMain.Select("Pl='" + drCusp(2) + "'")
        If drSTMain.Length > 0 Then
            drPl(1) = drSTMain(0)(0) + " " + drSTMain(0)(1)
            drSt(1) = drSTMain(0)(2) + " " + drSTMain(0)(3)
            drSu(1) = drSTMain(0)(4) + " " + drSTMain(0)(5)
        End If
        drPl(2) = drCusp(3)
        drSTMain = dtSTMain.Select("Pl='" + drCusp(3) + "'")
        If drSTMain.Length > 0 Then
            drPl(2) = drSTMain(0)(0) + " " + drSTMain(0)(1)
            drSt(2) = drSTMain(0)(2) + " " + drSTMain(0)(3)
            drSu(2) = drSTMain(0)(4) + " " + drSTMain(0)(5)
        End If

        dtCusps.Rows.Add(drPl)
        dtCusps.Rows.Add(drSt)
        dtCusps.Rows.Add(drSu)

    End Sub
    Private Sub GetCuspCoRulerDT()
        dtCusps = New DataTable("Cusps")
        dtCusps.Columns.Add("Sign")
        dtCusps.Columns.Add("Star")
        dtCusps.Columns.Add("Sub")

    End Sub

    ''' <summary>
    ''' Rebuilds the details table on each call, with one row each for cusp sub lord, star lord, sub
    ''' lord and aspects, in that order.
    ''' </summary>
    Private Sub SetCuspDetails(cusp As String, starlord As String, sublord As String, aspect As String)
        dtCuspsDetails = New DataTable()
        Dim dr As DataRow = Nothing
        dtCuspsDetails.Columns.Add("Name")
        dtCuspsDetails.Columns.Add("Details")

        dr = dtCuspsDetails.NewRow()
        dr(0) = "Cusp Sub Lord"
        dr(1) = cusp
        dtCuspsDetails.Rows.Add(dr)

        dr = dtCuspsDetails.NewRow()
        dr(0) = "Star Lord of CSL"
        dr(1) = starlord
        dtCuspsDetails.Rows.Add(dr)

        dr = dtCuspsDetails.NewRow()
        dr(0) = "Sub Lord of CSL"
        dr(1) = sublord
        dtCuspsDetails.Rows.Add(dr)

        dr = dtCuspsDetails.NewRow()
        dr(0) = "Aspects"
        dr(1) = aspect
        dtCuspsDetails.Rows.Add(dr)

    End Sub


End Class
