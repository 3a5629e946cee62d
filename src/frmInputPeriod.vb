''' <summary>
''' Collects a reporting period as two day/month/year masked dates and, on OK, stores them in
''' Glob.StartPeriod and Glob.EndPeriod as month/day/year strings. A missing start becomes
''' 01/01/1900 and a missing end becomes today, while two missing dates leave both empty. The form's
''' Tag tells the caller whether the result was "Ok" or "Cancel".
''' </summary>
Public Class frmInputPeriod
    Private Sub frmInputPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting as "Cancel" means closing the window by any route other than OK reports a
        ' cancel to the caller.
        Me.Tag = "Cancel"
        ' Today in the dd/mm/yyyy form of the mask, whatever the system's date format.
        mtbEndPeriod.Text = Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Tag = "Cancel"
        Me.Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim arr() As String = Nothing
        ' With neither box complete, no period is set: both globals are emptied, but the result
        ' still counts as "Ok".
        If Not mtbStartPeriod.MaskFull And Not mtbEndPeriod.MaskFull Then
            Glob.StartPeriod = String.Empty
            Glob.EndPeriod = String.Empty
            Me.Tag = "Ok"
            Me.Close()
            Exit Sub
        End If
        If Not mtbStartPeriod.MaskFull Then
            ' Day and month are both 01 here, so this fixed start reads the same in either field
            ' order.
            Glob.StartPeriod = "01/01/1900"
            arr = Split(mtbEndPeriod.Text, "/")
            ' Swaps the first two fields, e.g. "25/03/2024" becomes "03/25/2024".
            Glob.EndPeriod = arr(1) & "/" & arr(0) & "/" & arr(2)
            Me.Tag = "Ok"
            Me.Close()
            Exit Sub
        End If
        If Not mtbEndPeriod.MaskFull Then
            arr = Split(mtbStartPeriod.Text, "/")
            Glob.StartPeriod = arr(1) & "/" & arr(0) & "/" & arr(2)
            ' The box is overwritten with today first, so the same split-and-swap gives today's
            ' date month-first.
            mtbEndPeriod.Text = Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            arr = Split(mtbEndPeriod.Text, "/")

            Glob.EndPeriod = arr(1) & "/" & arr(0) & "/" & arr(2)
            Me.Tag = "Ok"
            Me.Close()
            Exit Sub
        End If
        ' Both dates are read day-first whatever the system's culture; an impossible one such as
        ' month 13 is reported and the dialog stays open.
        Dim startDate As Date
        Dim endDate As Date
        If Not Date.TryParseExact(mtbStartPeriod.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, startDate) Or _
           Not Date.TryParseExact(mtbEndPeriod.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, endDate) Then
            MessageBox.Show("Attention date not valid", "ERROR")
            Exit Sub
        End If
        ' A reversed range clears both globals and closes as "Cancel" instead of letting the user
        ' correct it.
        If startDate > endDate Then
            MessageBox.Show("Attention start can not be greater than the end", "ERROR")
            Glob.StartPeriod = String.Empty
            Glob.EndPeriod = String.Empty
            Me.Tag = "Cancel"
            Me.Close()
            Exit Sub
        End If
        arr = Split(mtbStartPeriod.Text, "/")
        Glob.StartPeriod = arr(1) & "/" & arr(0) & "/" & arr(2)
        arr = Split(mtbEndPeriod.Text, "/")
        Glob.EndPeriod = arr(1) & "/" & arr(0) & "/" & arr(2)
        Me.Tag = "Ok"
        Me.Close()
    End Sub

    Private Sub frmInputPeriod_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form is centred on its owner each time it is shown, after Load has filled in the end
        ' date.
        Me.CenterToParent()
    End Sub
End Class
