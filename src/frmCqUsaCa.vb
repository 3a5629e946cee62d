Option Strict Off
Option Explicit On

Public Class frmCqUsaCa

  Private Sub frmCqUsaCa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Me.Text = "AWARD - CQ USA-CA"
    CqUsaCaCount()

  End Sub

  Private Sub CqUsaCaCount()

    Dim data() As String = Nothing
    Dim countyKey As String = String.Empty
    Dim workedCounties As ArrayList = New ArrayList
    Dim worked As Integer = 0
    Dim total As Integer = 0

    Me.Cursor = Cursors.WaitCursor

    ' Each log value is State_County_Prefix_CQ_IOTA as frmMain.btnSave_Click writes it; a county
    ' is kept once as County_ST, the key form of dicCounties.
    For Each pair As KeyValuePair(Of String, String) In Glob.LogeQslcc
      data = pair.Value.Split("_")
      If data(0) <> "*" And data(1) <> "*" Then
        countyKey = data(1) & "_" & data(0)
        If workedCounties.Contains(countyKey) = False Then workedCounties.Add(countyKey)
      End If
    Next

    ' Clear the grid
    grdCqUsaCa.RowCount = 0

    ' One row a state: code, name, counties worked, counties of the state
    For Each state As KeyValuePair(Of String, String) In Glob.dicStates
      worked = 0
      For Each countyWorked As String In workedCounties
        If countyWorked.EndsWith("_" & state.Key) Then worked = worked + 1
      Next

      total = 0
      For Each county As KeyValuePair(Of String, String) In Glob.dicCounties
        If county.Value = state.Key Then total = total + 1
      Next

      grdCqUsaCa.Rows.Add(state.Key, state.Value, worked, total)
    Next

    lblTotal.Text = "Valid/Worked: " & Glob.TotalCounties & "/" & workedCounties.Count
    Me.Cursor = Cursors.Default

  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()

  End Sub

End Class
