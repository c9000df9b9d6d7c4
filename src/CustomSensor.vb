''' <summary>
''' A dialog for editing a custom sensor's low and high pressure and the low and high percent tied
''' to them, drawn as lines and a box on a shape container. Leaving a percent box, or pressing Enter
''' in any of the four boxes, runs changeLow or changeHigh. These clamp the percent to 0–100 and
''' move the percent box, its lines and the matching pressure box, then call drawBox. drawBox reads
''' the line ends both methods set, so both must have run for the box to be right, which is why
''' Shown calls both. Values are read from Main on Shown and written back to Main only when Save
''' passes validateData.
''' </summary>
Public Class CustomSensor

    Private Sub TextBox4_Leave(sender As Object, e As EventArgs) Handles TextBox4.Leave
        changeLow()
    End Sub

    Private Sub changeLow()
        Dim lower = 0.0 'textbox4
        Try
            ' If the text does not convert, lower stays 0 and everything is placed at the bottom
            ' of the scale. minMax hands back the clamped value as text, and it is turned back
            ' into a Double here.
            lower = minMax(Convert.ToDouble(TextBox4.Text))
        Catch ex As Exception

        End Try


        ' Maps 0–100% to a box Y of 240–20; at 50% the Y is 220*0.5+20 = 130.
        Dim newLocation As Point = New Point(110, (220 * (1 - (lower / 100))) + 30 - 10)
        TextBox4.Location = newLocation
        LineShape5.Y1 = newLocation.Y + 10
        LineShape5.Y2 = LineShape5.Y1
        ' X1 = 400 - Y1, so the corner always lies on the diagonal X+Y=400. At 50%, Y1 = 140 and
        ' X1 = 260.
        LineShape5.X1 = 400 - newLocation.Y - 10
        LineShape5.X2 = 110
        ' A vertical line drops from the corner to y=280, where TextBox1 sits under it.
        LineShape4.Y2 = 280
        LineShape4.Y1 = LineShape5.Y1
        LineShape4.X1 = LineShape5.X1
        LineShape4.X2 = LineShape5.X1

        TextBox1.Location = New Point(LineShape5.X1 - 30, 284) 'need low x1 to place it inline with vertlow



        drawBox()

    End Sub

    Private Sub changeHigh()
        Dim high = 0.0 'textbox3
        Try
            high = minMax(Convert.ToDouble(TextBox3.Text))
        Catch ex As Exception
        End Try


        ' Same mapping as changeLow, but the high lines and TextBox2 sit lower, at 310, so the two
        ' pressure boxes don't overlap.
        Dim newLocation As Point = New Point(75, (220 * (1 - (high / 100))) + 30 - 10)
        TextBox3.Location = newLocation
        Me.high.Y1 = newLocation.Y + 10
        Me.high.Y2 = Me.high.Y1
        Me.high.X1 = 400 - newLocation.Y - 10
        Me.high.X2 = 75

        Phigh.Y2 = 280 + 30
        Phigh.Y1 = Me.high.Y1
        Phigh.X1 = Me.high.X1
        Phigh.X2 = Me.high.X1

        TextBox2.Location = New Point(Me.high.X1 - 30, 310) 'need high x1 to place it inline with verthigh

        Me.Update()
        drawBox()

    End Sub

    Private Sub TextBox3_Leave(sender As Object, e As EventArgs) Handles TextBox3.Leave
        changeHigh()
        Return
    End Sub


    Private Sub CustomSensor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShapeContainer1.Shapes.SetChildIndex(LineShape3, 0)
        ShapeContainer1.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the rectangle from the low corner (left, bottom) to the high corner (right, top). At
    ''' 20% and 80%, the low corner is (194,206) and the high corner is (326,74), giving a 132×132
    ''' box at (194,74). It is square because both corners lie on the same diagonal.
    ''' </summary>
    Private Sub drawBox()
        Dim upl As New Point
        Dim lr As New Point
        lr.X = LineShape4.X2
        lr.Y = LineShape5.Y2
        Dim ur As New Point
        ur.X = Phigh.X2
        ur.Y = high.Y2
        upl.X = lr.X
        upl.Y = ur.Y

        range.Location = upl
        Dim width = ur.X - lr.X
        Dim height = lr.Y - ur.Y
        range.Height = height
        range.Width = width

        ' Moves range to a late position in the shape order. Load moves LineShape3 to position 0.
        ShapeContainer1.Shapes.SetChildIndex(range, 100)
        ShapeContainer1.Refresh()

        Me.Refresh()

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        ' Only backspace (8), '.' (46) and digits get through. Percents take no minus sign.
        If Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
        ' Enter is already marked handled by the filter above and here redraws the high side.
        If e.KeyChar = ChrW(13) Then 'e.keychar is enter presumably
            changeHigh()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(13) Then 'e.keychar is enter presumably
            changeLow()
            e.Handled = True
        End If
    End Sub


    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress


        ' The pressure boxes also accept '-' (45), so negative pressures can be typed.
        If Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(13) Then 'e.keychar is enter presumably
            changeHigh()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(13) Then 'e.keychar is enter presumably
            changeHigh()
            e.Handled = True
        End If
    End Sub

    Private Sub Savebtn_Click(sender As Object, e As EventArgs) Handles Savebtn.Click

        If Not validateData() Then
            Return
        End If

        ' The percents are stored as fractions, so an entry of 25 is saved as 0.25.
        Main.CustPressLow = Convert.ToDouble(TextBox1.Text)
        Main.CustPressHigh = Convert.ToDouble(TextBox2.Text)
        Main.custPercentLow = TextBox4.Text / 100
        Main.custPercentHigh = TextBox3.Text / 100
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CustomSensor_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        TextBox1.Text = Main.CustPressLow
        TextBox2.Text = Main.CustPressHigh
        ' The stored fractions are turned back into 0–100 and clamped before being shown.
        TextBox4.Text = minMax(Main.custPercentLow * 100)
        TextBox3.Text = minMax(Main.custPercentHigh * 100)
        Me.Update()
        ' Both layouts must run so that drawBox has valid ends for both corners.
        changeHigh()
        changeLow()
    End Sub
    Private Sub CustomSensor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Puts the boxes back to Main's stored values, so edits that were not saved are dropped.
        TextBox1.Text = Main.CustPressLow
        TextBox2.Text = Main.CustPressHigh
        TextBox4.Text = Main.custPercentLow
        TextBox3.Text = Main.custPercentHigh
    End Sub

    ''' <summary>
    ''' Clamps to 0–100 and returns the result as a string. For example, 130 gives "100" and -5
    ''' gives "0".
    ''' </summary>
    Private Function minMax(ByVal innie As Double)
        Dim min As Double = 0 'smallest it can be is 0
        Dim max As Double = 100 'biggest it can be is 100%

        Dim temp As Double = innie
        temp = Math.Min(max, temp)
        temp = Math.Max(min, temp)
        Return temp.ToString
    End Function

    ''' <summary>
    ''' Every rule is checked, so several messages can appear in turn. Equal high and low values
    ''' pass. Any text that won't convert shows one message and returns False right away.
    ''' </summary>
    Private Function validateData() As Boolean
        Dim retVal As Boolean = True
        Try
            Dim highPress As Double = Convert.ToDouble(TextBox2.Text)
            Dim lowPress As Double = Convert.ToDouble(TextBox1.Text)

            Dim highPercent As Double = Convert.ToDouble(TextBox3.Text)
            Dim lowPercent As Double = Convert.ToDouble(TextBox4.Text)

            If highPress < lowPress Then
                MessageBox.Show("High Pressure must be higher than the low pressure", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                retVal = False
            End If

            If highPercent < lowPercent Then
                MessageBox.Show("High percent must be higher than the low percent", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                retVal = False
            End If

            If Math.Max(highPercent, lowPercent) > 100 Then
                MessageBox.Show("Maximum pressure percent can not be larger than 100%", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                retVal = False
            End If

            If Math.Min(highPercent, lowPercent) < 0 Then
                MessageBox.Show("Minimum pressure percent can not be below 0%", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                retVal = False
            End If


        Catch ex As Exception
            MessageBox.Show("Entered Value Error, Please check the data", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return retVal
    End Function

End Class
