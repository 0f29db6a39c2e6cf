''' <summary>
''' Lets the user tick shots for one of eight tallies in a grid and writes the choice back to
''' frmMain. ShowSelectTally records the tally number, shows the form modally, then returns the
''' ticked count and passes the joined names out by reference. On load, LoadShots fills the grid
''' from frmMain's parallel myShotID and myShotName arrays, and ShowSelectedShots ticks the rows
''' whose IDs are already stored for that tally. The blank-shot checkbox reruns both steps, and OK
''' overwrites frmMain's stored IDs and names for the tally.
''' </summary>
Public Class frmSelectShots
    Public SelectedTally As Integer
    Public TallyCount As Integer = 0
    Public TallyString As String = ""

    ''' <summary>
    ''' TallyCount and TallyString change only in the OK handler, so closing the dialog any other
    ''' way returns their current values, which are 0 and "" on a new instance.
    ''' </summary>
    Public Function ShowSelectTally(ByVal TallyNumber As Integer, ByRef TallyName As String)
        SelectedTally = TallyNumber
        Me.ShowDialog()
        TallyName = TallyString
        Return TallyCount
    End Function

    Private Sub frmSelectShots_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SelectedTally must already be set here, which ShowSelectTally does before calling
        ' ShowDialog.
        Me.Text = "Shot Selector: Tally " & SelectedTally
        chkShowBlank.Checked = frmMain.ShowBlankShot
        Call LoadShots()
        Call ShowSelectedShots()
        Me.TopMost = True


    End Sub
    ''' <summary>
    ''' Builds a new DataSet on every call, so any ticks made in the grid are lost and
    ''' ShowSelectedShots has to run afterwards to restore the stored selection.
    ''' </summary>
    Private Sub LoadShots()
        Dim ds As DataSet = New DataSet
        Dim sn As Integer = 0
        Dim dr As DataRow = Nothing
        Dim bValue As Boolean
        bValue = True
        ds.Tables.Add("Shots")
        ds.Tables("Shots").Columns.Add("ShotID", GetType(Integer))
        ds.Tables("Shots").Columns.Add("Shot Name", GetType(String))
        If frmMain.myShotName Is Nothing = False Then
            ' myShotID is read at the same index as myShotName, so it must be at least as long.
            For sn = 0 To UBound(frmMain.myShotName)
                bValue = True
                ' InStr returns 0 when the text is absent, so a name is skipped only when the box
                ' is unchecked and the upper-cased name contains either phrase, for example "Blank
                ' Shot 2" gives 1 and is hidden.
                If (Not chkShowBlank.Checked And InStr(UCase(frmMain.myShotName(sn)), "BLANK SHOT")) Or (Not chkShowBlank.Checked And InStr(UCase(frmMain.myShotName(sn)), "CLEAR LAYER")) Then bValue = False
                If bValue = True Then
                    dr = ds.Tables("Shots").NewRow()
                    dr("ShotID") = frmMain.myShotID(sn)
                    dr("Shot Name") = frmMain.myShotName(sn)
                    ds.Tables("Shots").Rows.Add(dr)
                End If
            Next
        End If


        dgShots.DataSource = ds
        dgShots.DataMember = ds.Tables("Shots").TableName
        ' Column 0 is the tick column ahead of the bound columns, so ShotID lands at index 1 and
        ' Shot Name at index 2. The ID column is hidden, and both data columns are read-only so
        ' only the tick can be edited.
        dgShots.Columns(0).Width = 40
        dgShots.Columns(1).ReadOnly = True
        dgShots.Columns(2).ReadOnly = True
        dgShots.Columns(1).Visible = False
    End Sub

    Private Sub ShowSelectedShots()
        Dim sn, Id, i As Integer
        Dim mySel() As String = Nothing
        sn = 0
        i = 0
        ' A tally number outside 1 to 8 leaves mySel as Nothing, so no row is ticked.
        Select Case SelectedTally
            Case 1
                mySel = frmMain.Selected_TallyID_1
            Case 2
                mySel = frmMain.Selected_TallyID_2
            Case 3
                mySel = frmMain.Selected_TallyID_3
            Case 4
                mySel = frmMain.Selected_TallyID_4
            Case 5
                mySel = frmMain.Selected_TallyID_5
            Case 6
                mySel = frmMain.Selected_TallyID_6
            Case 7
                mySel = frmMain.Selected_TallyID_7
            Case 8
                mySel = frmMain.Selected_TallyID_8
        End Select
        If mySel Is Nothing = False Then
            For sn = 0 To UBound(mySel)
                Id = mySel(sn)
                For i = 0 To dgShots.Rows.Count - 1
                    ' Id is an Integer converted from the stored string, and the same ID may tick
                    ' several rows if it appears more than once.
                    If dgShots.Item(1, i).Value = Id Then
                        dgShots.Item(0, i).Value = True
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub btnOKay_Click(sender As Object, e As EventArgs) Handles btnOKay.Click
        Dim i As Integer
        Dim sNames As String = ""
        Dim sIDs As String = ""
        TallyCount = 0
        For i = 0 To dgShots.Rows.Count - 1
            ' EditedFormattedValue also counts a tick whose cell is still in edit mode and reads
            ' an unset tick as False.
            If dgShots.Item(0, i).EditedFormattedValue = True Then
                If sNames <> "" Then sNames = sNames & ", "
                sNames = sNames & dgShots.Item(2, i).Value
                ' For example, checked IDs 3 and 7 named A and B give sIDs "3|7" and sNames "A, B".
                If sIDs <> "" Then sIDs = sIDs & "|"
                sIDs = sIDs & dgShots.Item(1, i).Value
                TallyCount = TallyCount + 1
            End If
        Next
        TallyString = sNames
        ' Only the chosen tally's ID array and name string are replaced. With nothing ticked they
        ' are cleared to Nothing and "", so the next ShowSelectedShots ticks nothing.
        Select Case SelectedTally
            Case 1
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_1 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_1 = sNames
                Else
                    frmMain.Selected_TallyID_1 = Nothing
                    frmMain.Selected_TallyName_1 = ""
                End If
            Case 2
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_2 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_2 = sNames
                Else
                    frmMain.Selected_TallyID_2 = Nothing
                    frmMain.Selected_TallyName_2 = ""
                End If
            Case 3
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_3 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_3 = sNames
                Else
                    frmMain.Selected_TallyID_3 = Nothing
                    frmMain.Selected_TallyName_3 = ""
                End If
            Case 4
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_4 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_4 = sNames
                Else
                    frmMain.Selected_TallyID_4 = Nothing
                    frmMain.Selected_TallyName_4 = ""
                End If
            Case 5
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_5 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_5 = sNames
                Else
                    frmMain.Selected_TallyID_5 = Nothing
                    frmMain.Selected_TallyName_5 = ""
                End If
            Case 6
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_6 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_6 = sNames
                Else
                    frmMain.Selected_TallyID_6 = Nothing
                    frmMain.Selected_TallyName_6 = ""
                End If
            Case 7
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_7 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_7 = sNames
                Else
                    frmMain.Selected_TallyID_7 = Nothing
                    frmMain.Selected_TallyName_7 = ""
                End If
            Case 8
                If sIDs <> "" Then
                    frmMain.Selected_TallyID_8 = Split(sIDs, "|")
                    frmMain.Selected_TallyName_8 = sNames
                Else
                    frmMain.Selected_TallyID_8 = Nothing
                    frmMain.Selected_TallyName_8 = ""
                End If
        End Select
        Me.Close()
    End Sub

    Private Sub dgShots_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgShots.CellMouseClick
        Dim i As Integer
        i = e.RowIndex

        ' The row index is -1 for the header row, so only data rows show their name and hidden ID.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso i >= 0 Then
            MsgBox("Shot: " & dgShots.Item(2, i).Value & vbCrLf & "Shot ID: " & dgShots.Item(1, i).Value)
        End If

    End Sub

    Private Sub chkShowBlank_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowBlank.CheckedChanged
        ' Storing the choice in frmMain makes the next opening of the form start with the same
        ' filter. The reload discards unsaved ticks and restores the stored selection.
        frmMain.ShowBlankShot = chkShowBlank.Checked
        Call LoadShots()
        Call ShowSelectedShots()
    End Sub
End Class
