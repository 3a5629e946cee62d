' Builds the CQ DX award table from the eQSL archive. Each entry of Glob.lstCountry supplies a
' country name as its key and a regular expression as its value. That pattern is matched against
' column 0 of every archive row, and a matching row whose mode suits the chosen button puts "C" in
' that country's band column. Each mode button calls CqDxCount, which fills grdCqDx and then calls
' gridTotalCount to write row 0 of gridTotal. The Load handler must create that row before any
' count runs.
Option Strict Off
Option Explicit On
Imports System.Text.RegularExpressions

Public Class frmCqDx

  Private Sub frmCqDx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Me.Text = "AWARD - CQ DX"
    ' Row 0 of the totals must be a row of its own: Mono keeps no value set in the new-row line.
    gridTotal.Rows.Add()
    gridTotal.Item(0, 0).Value = "TOTAL WORKED"

  End Sub
  Private Sub CqDxCount(ByVal mode As String)

    Dim countryCqDxPair As System.Collections.Generic.KeyValuePair(Of String, String)
    Dim countryCqDx As System.Collections.Generic.Dictionary(Of String, String).Enumerator
    Dim exprCqDx As Regex = Nothing
    Dim upperBoundEQslDbLines As Integer = 0
    Dim dbLineIndex As Integer = 0
    Dim bandIndex As Integer = 0
    Dim band As String
    Dim modeCounted As Boolean = False
    Dim totalCountryCqDx As Integer = 0
    Dim workedCountry As ArrayList = New ArrayList


    ' The grid is rebuilt from empty, so each button press replaces the previous results instead
    ' of adding to them.
    Me.Cursor = Cursors.WaitCursor


    ' Clear the grid
    grdCqDx.RowCount = 0

    Try
      countryCqDx = Glob.lstCountry.GetEnumerator

      While countryCqDx.MoveNext
        countryCqDxPair = countryCqDx.Current
        grdCqDx.Rows.Add(countryCqDxPair.Key) ' Add country to grid

        ' Only count country not deleted
        If countryCqDxPair.Key.Contains("[deleted]") = False Then
          totalCountryCqDx = totalCountryCqDx + 1
        End If
        ' A new regex is compiled for each country from its trimmed pattern, then tested against
        ' every archive row.
        exprCqDx = New Regex(countryCqDxPair.Value.Trim)


        ' Boucle on all lines of the archive
        For dbLineIndex = 0 To Glob.eQslArchiveListFields.GetUpperBound(0) - 1
          If exprCqDx.IsMatch(Glob.eQslArchiveListFields(dbLineIndex, 0)) Then
            ' get the grid column of the band
            band = Glob.eQslArchiveListFields(dbLineIndex, 3).ToUpper
            ' Bands map to grid columns 1 to 11, from 160M to 2M. Any other band stops the whole
            ' count: rows already added stay in the grid and gridTotal is not updated.
            If band = "160M" Then
              bandIndex = 1
            ElseIf band = "80M" Then
              bandIndex = 2
            ElseIf band = "40M" Then
              bandIndex = 3
            ElseIf band = "30M" Then
              bandIndex = 4
            ElseIf band = "20M" Then
              bandIndex = 5
            ElseIf band = "17M" Then
              bandIndex = 6
            ElseIf band = "15M" Then
              bandIndex = 7
            ElseIf band = "12M" Then
              bandIndex = 8
            ElseIf band = "10M" Then
              bandIndex = 9
            ElseIf band = "6M" Then
              bandIndex = 10
            ElseIf band = "2M" Then
              bandIndex = 11
            Else
              MessageBox.Show("Band Not Found", "ERROR from CalculationDxcc")
              Me.Cursor = Cursors.Default
              Exit Sub
            End If

            ' The flag is reset for each row. CW takes only CW, PHONE takes SSB/LSB/USB, DIGITAL
            ' takes every other mode, and MIXED takes any mode.
            modeCounted = False

            ' For CW
            If mode = "CW" And Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper = "CW" Then
              modeCounted = True
            End If

            ' For PHONE
            If mode = "PHONE" And (Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper = "SSB" Or Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper = "LSB" Or Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper = "USB") Then
              modeCounted = True
            End If

            ' For DIGITAL
            If mode = "DIGITAL" And Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper <> "CW" And Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper <> "SSB" And Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper <> "LSB" And Glob.eQslArchiveListFields(dbLineIndex, 4).ToUpper <> "USB" Then
              modeCounted = True
            End If

            ' for MIXED
            If modeCounted = False And mode = "MIXED" Then
              modeCounted = True
            End If

            If modeCounted = True Then
              ' put C (worked) for argument in column index
              grdCqDx.Item(bandIndex, grdCqDx.Rows.Count - 1).Value = "C"

              ' The list holds each name once, so a country worked on several bands counts as one
              ' worked country.
              If countryCqDxPair.Key.Contains("[deleted]") = False And workedCountry.Contains(countryCqDxPair.Key) = False Then
                workedCountry.Add(countryCqDxPair.Key)
              End If
            End If

          End If ' End Regex
        Next ' End boucle 2
      End While 'End boucle 1
    Finally
      ' This also runs when the unknown-band branch exits early.
      countryCqDx.Dispose()
    End Try

    gridTotalCount(totalCountryCqDx, workedCountry.Count)
    Me.Cursor = Cursors.Default

  End Sub

  ''' <summary>
  ''' Each band column's "C" cells are counted over all rows, including deleted countries. The count
  ''' is written one column to the right in gridTotal. For example, three marks in the 20M column
  ''' (5) show as 3 in gridTotal column 6. Column 1 receives the valid/worked text.
  ''' </summary>
  Private Sub gridTotalCount(ByVal totalCountryCqDx As Integer, ByVal totalWorkedCountry As Integer)

    Dim haveTotal As Integer = 0
    Dim columnIndex As Integer = 0

    For columnIndex = 1 To 11
      For rowIndex As Integer = 0 To grdCqDx.Rows.Count - 1
        If grdCqDx.Item(columnIndex, rowIndex).Value = "C" Then
          haveTotal = haveTotal + 1
        End If
      Next
      gridTotal.Item(columnIndex + 1, 0).Value = haveTotal
      haveTotal = 0
    Next

    ' For example, 5 valid countries with 2 worked gives "Valid/Worked: 5/2".
    gridTotal.Item(1, 0).Value = "Valid/Worked: " & totalCountryCqDx & "/" & totalWorkedCountry

  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()

  End Sub

  ''' <summary>
  ''' Each mode button passes one of the four mode strings that CqDxCount tests.
  ''' </summary>
  Private Sub btnMixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMixed.Click
    CqDxCount("MIXED")

  End Sub

  Private Sub btnCw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCw.Click
    CqDxCount("CW")

  End Sub

  Private Sub btnPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhone.Click
    CqDxCount("PHONE")

  End Sub

  Private Sub btnDigital_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDigital.Click
    CqDxCount("DIGITAL")

  End Sub

End Class
