''' <summary>
''' Lets the user edit three series of values in numeric up-down controls and plots each series as a
''' line graph in its own picture box. Load collects the designer controls into three arrays and
''' hooks their ValueChanged events. Any change refreshes the matching picture box, whose Paint
''' handler rereads every value in its array and redraws the whole graph. Each Paint handler draws
''' horizontal gridlines and ticks for a fixed value range, then vertical column lines, then one dot
''' per control joined by blue segments. Each array's length must equal the paired handler's loopNum
''' plus one: 11, 16 and 7.
''' </summary>
Public Class Form4
    'スライドバーの生成
    Public EngineTemp As NumericUpDown()
    ''' <summary>
    ''' Holds sixteen controls once Load runs, indexed 0 to 15, and PictureBox2_Paint reads every
    ''' one of them.
    ''' </summary>
    Public AirTemp As NumericUpDown()
    ''' <summary>
    ''' Holds seven controls, indexed 0 to 6, which PictureBox3_Paint plots on a 0 to 2 scale.
    ''' </summary>
    Public BatteryVolt As NumericUpDown()

    ''' <summary>
    ''' Load runs before the form is first shown, so the arrays are filled before any Paint handler
    ''' indexes them; before that they are Nothing.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '配列にコントロールを格納
        ReDim EngineTemp(10)
        Dim i As Integer
        EngineTemp(0) = ETud1
        EngineTemp(1) = ETud2
        EngineTemp(2) = ETud3
        EngineTemp(3) = ETud4
        EngineTemp(4) = ETud5
        EngineTemp(5) = ETud6
        EngineTemp(6) = ETud7
        EngineTemp(7) = ETud8
        EngineTemp(8) = ETud9
        EngineTemp(9) = ETud10
        EngineTemp(10) = ETud11
        ' Every control in the array shares one handler, so a change to any of them redraws all of
        ' PictureBox1.
        For i = 0 To EngineTemp.Length - 1
            AddHandler EngineTemp(i).ValueChanged, AddressOf EngineTemp_ValueChanged
        Next

        ' Upper bound 15 gives 16 slots, matching loopNum 15 in PictureBox2_Paint.
        ReDim AirTemp(15)
        AirTemp(0) = VTud1
        AirTemp(1) = VTud2
        AirTemp(2) = VTud3
        AirTemp(3) = VTud4
        AirTemp(4) = VTud5
        AirTemp(5) = VTud6
        AirTemp(6) = VTud7
        AirTemp(7) = VTud8
        AirTemp(8) = VTud9
        AirTemp(9) = VTud10
        AirTemp(10) = VTud11
        AirTemp(11) = VTud12
        AirTemp(12) = VTud13
        AirTemp(13) = VTud14
        AirTemp(14) = VTud15
        AirTemp(15) = VTud16
        For i = 0 To AirTemp.Length - 1
            AddHandler AirTemp(i).ValueChanged, AddressOf AirTemp_ValueChanged
        Next

        ' Upper bound 6 gives 7 slots, matching loopNum 6 in PictureBox3_Paint.
        ReDim BatteryVolt(6)
        BatteryVolt(0) = BVud1
        BatteryVolt(1) = BVud2
        BatteryVolt(2) = BVud3
        BatteryVolt(3) = BVud4
        BatteryVolt(4) = BVud5
        BatteryVolt(5) = BVud6
        BatteryVolt(6) = BVud7
        For i = 0 To BatteryVolt.Length - 1
            AddHandler BatteryVolt(i).ValueChanged, AddressOf BatteryVolt_ValueChanged
        Next
    End Sub

    ''' <summary>
    ''' Plots the EngineTemp values on a vertical scale from 1 to 1.2, where y = graphBottom - 1 -
    ''' CInt((value - 1) * graphBottom / 0.2). With graphBottom 200, the value 1.1 lands at 99, 1 at
    ''' 199 and 1.2 at -1. Values outside the range fall outside the box and are clipped.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        Dim gr As Graphics = e.Graphics
        Dim lowerValue As Single = 1 'pictureBoxの最小目盛

        Dim upperValue As Single = 1.2 'pictureBoxの最大目盛
        Dim loopNum As Integer = 10 '目盛の数(直線の数)
        Dim range As Single = upperValue - lowerValue


        ' With a 303-pixel-wide box, graphWidth is 300, so the ten columns fall every 30 pixels.
        Dim graphBottom As Integer = PictureBox1.Height - 2 'pictureBoxの高さ
        Dim graphWidth As Integer = PictureBox1.Width - 3 'pictureBoxの幅
        Dim x1, y1, x2, y2 As Integer
        ' These are declared As Object, so the loops are late-bound. The Single bounds and the
        ' Double step make i a Double at run time.
        Dim i, j As Object


        '目盛縦線を描画
        For i = lowerValue To upperValue Step 0.05


            ' No horizontal line is drawn at the lower bound 1, the bottom of the scale.
            If i = 1 Then
            Else
                '目盛の色変更
                gr.DrawLine( _
                    Pens.LightGray, _
                    0, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range), _
                    graphWidth, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                '長さ変更
                If Math.Round(i * 100) Mod 10 = 0 Then
                    ' Math.Round(i * 100) Mod 10 singles out each 0.1 step. At 1.1 it gives 110
                    ' and a 5-pixel tick, while 1.05 and 1.15 give 105 and 115 and a 2-pixel tick.
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        5, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                Else
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        2, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))

                End If
            End If

        Next i


        'グラフ横軸を描画
        For j = 0 To loopNum
            ' Column j sits at CInt(j * graphWidth / loopNum). Each one gets a full-height light
            ' gray line and a 5-pixel black tick rising from the bottom edge.
            If j > 0 Then '0の目盛りを描画しない。
                gr.DrawLine( _
               Pens.LightGray, _
               CInt(j * graphWidth / loopNum), graphBottom, _
               CInt(j * graphWidth / loopNum), 0)
                gr.DrawLine( _
                   Pens.Black, _
                   CInt(j * graphWidth / loopNum), graphBottom, _
                   CInt(j * graphWidth / loopNum), graphBottom - 5)
            End If

        Next j
        ' Each pass draws the segment from point j to point j + 1 and then the dot at j. Every dot
        ' is therefore painted after both segments that meet it and stays on top.
        For j = 0 To loopNum

            '描画
            x1 = j * graphWidth / loopNum

            ' The Decimal Value is converted to Single and mapped to pixels with the same formula
            ' as the gridlines, so points line up with the scale.
            y1 = graphBottom - 1 - CInt( _
            (Convert.ToSingle(EngineTemp(j).Value) - lowerValue) _
                * graphBottom / range)

            ' The last point has no successor, so only its dot is drawn, and j + 1 stays within
            ' the upper bound of 10.
            If j < loopNum Then
                x2 = ((j + 1) * graphWidth / loopNum)
                y2 = graphBottom - 1 - CInt( _
                    (Convert.ToSingle(EngineTemp(j + 1).Value) - lowerValue) _
                    * graphBottom / range)

                ' A new 3-pixel pen is created for each segment and disposed at the end of the
                ' Using block.
                Using line As New Pen(Color.Blue, 3)
                    gr.DrawLine( _
                            line, _
                            x1, y1, _
                            x2, y2)
                End Using

            End If
            ' A 6 by 6 ellipse offset by 3 centers the dot on (x1, y1).
            gr.FillEllipse( _
                                        Brushes.Black, _
                                        x1 - 3, y1 - 3, 6, 6)
        Next

    End Sub

    ''' <summary>
    ''' Uses the same layout as PictureBox1_Paint for the 16 AirTemp values, on a 0.9 to 1.1 scale
    ''' with 15 columns. With graphBottom 200, a value of 1 maps to 199 - 100 = 99, mid-height.
    ''' </summary>
    Private Sub PictureBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint

        Dim gr As Graphics = e.Graphics
        Dim lowerValue As Single = 0.9 'pictureBoxの最小目盛

        Dim upperValue As Single = 1.1 'pictureBoxの最大目盛
        Dim loopNum As Integer = 15 '目盛の数(直線の数)
        Dim range As Single = upperValue - lowerValue


        Dim graphBottom As Integer = PictureBox2.Height - 2 'pictureBoxの高さ
        Dim graphWidth As Integer = PictureBox2.Width - 3 'pictureBoxの幅
        Dim x1, y1, x2, y2, j As Integer
        ' Here i is a Single, so the 0.05 step is added in Single precision.
        Dim i As Single

        '目盛縦線を描画
        For i = lowerValue To upperValue Step 0.05


            ' Unlike PictureBox1, the value 1 gets a full-width black reference line instead of a
            ' gray gridline and tick.
            If i = 1 Then
                gr.DrawLine( _
                    Pens.Black, _
                    0, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range), _
                    graphWidth, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
            Else
                '目盛の色変更
                gr.DrawLine( _
                    Pens.LightGray, _
                    0, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range), _
                    graphWidth, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                '長さ変更
                If Math.Round(i * 100) Mod 10 = 0 Then
                    ' At 0.9, rounding gives 90 and a 5-pixel tick; 0.95 and 1.05 give 95 and 105
                    ' and a 2-pixel tick.
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        5, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                Else
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        2, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))

                End If
            End If

        Next i


        'グラフ横軸を描画
        For j = 0 To loopNum
            If j > 0 Then '0の目盛りを描画しない。
                gr.DrawLine( _
               Pens.LightGray, _
               CInt(j * graphWidth / loopNum), graphBottom, _
               CInt(j * graphWidth / loopNum), 0)
                gr.DrawLine( _
                   Pens.Black, _
                   CInt(j * graphWidth / loopNum), graphBottom, _
                   CInt(j * graphWidth / loopNum), graphBottom - 5)
            End If

        Next j
        ' Point j is AirTemp(j), and the final column j = 15 gets only a dot.
        For j = 0 To loopNum

            '描画
            x1 = j * graphWidth / loopNum

            y1 = graphBottom - 1 - CInt( _
                (Convert.ToSingle(AirTemp(j).Value) - lowerValue) _
                * graphBottom / range)

            If j < loopNum Then
                x2 = (j + 1) * graphWidth / loopNum
                y2 = graphBottom - 1 - CInt( _
                    (Convert.ToSingle(AirTemp(j + 1).Value) - lowerValue) _
                    * graphBottom / range)

                Using line As New Pen(Color.Blue, 3)
                    gr.DrawLine( _
                            line, _
                            x1, y1, _
                            x2, y2)
                End Using

            End If
            gr.FillEllipse( _
                                        Brushes.Black, _
                                        x1 - 3, y1 - 3, 6, 6)
        Next


    End Sub

    ''' <summary>
    ''' Plots the seven BatteryVolt values from 0 to 2 in half steps across 6 columns. With
    ''' graphBottom 200, 0.5 maps to 199 - 50 = 149 and 2 maps to -1.
    ''' </summary>
    Private Sub PictureBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox3.Paint

        Dim gr As Graphics = e.Graphics
        Dim lowerValue As Single = 0 'pictureBoxの最小目盛

        Dim upperValue As Single = 2 'pictureBoxの最大目盛
        Dim loopNum As Integer = 6 '目盛の数(直線の数)
        Dim range As Single = upperValue - lowerValue


        Dim graphBottom As Integer = PictureBox3.Height - 2 'pictureBoxの高さ
        Dim graphWidth As Integer = PictureBox3.Width - 3 'pictureBoxの幅
        Dim x1, y1, x2, y2, j As Integer
        Dim i As Single

        '目盛縦線を描画
        For i = lowerValue To upperValue Step 0.5


            ' No horizontal line is drawn at 0, the bottom of the scale.
            If i = 0 Then

            Else
                '目盛の色変更
                gr.DrawLine( _
                    Pens.LightGray, _
                    0, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range), _
                    graphWidth, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                '長さ変更
                If i Mod 1 = 0 Then
                    ' i Mod 1 is 0 only for 1 and 2, which get 5-pixel ticks; 0.5 and 1.5 get
                    ' 2-pixel ones.
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        5, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))
                Else
                    gr.DrawLine( _
                        Pens.Black, _
                        0, graphBottom - 1 - CInt( _
                        (i - lowerValue) * graphBottom / range), _
                        2, graphBottom - 1 - CInt((i - lowerValue) * graphBottom / range))

                End If
            End If

        Next i


        'グラフ横軸を描画
        For j = 0 To loopNum
            If j > 0 Then '0の目盛りを描画しない。
                gr.DrawLine( _
               Pens.LightGray, _
               CInt(j * graphWidth / loopNum), graphBottom, _
               CInt(j * graphWidth / loopNum), 0)
                gr.DrawLine( _
                   Pens.Black, _
                   CInt(j * graphWidth / loopNum), graphBottom, _
                   CInt(j * graphWidth / loopNum), graphBottom - 5)
            End If

        Next j
        ' With graphWidth 300, points fall at x = 50 * j, from 0 to 300.
        For j = 0 To loopNum

            '描画
            x1 = j * graphWidth / loopNum

            y1 = graphBottom - 1 - CInt( _
            (Convert.ToSingle(BatteryVolt(j).Value) - lowerValue) _
                * graphBottom / range)

            ' The loop stops drawing segments at j = 6, so BatteryVolt(j + 1) never goes past
            ' index 6.
            If j < loopNum Then
                x2 = (j + 1) * graphWidth / loopNum
                y2 = graphBottom - 1 - CInt( _
                    (Convert.ToSingle(BatteryVolt(j + 1).Value) - lowerValue) _
                    * graphBottom / range)

                Using line As New Pen(Color.Blue, 3)
                    gr.DrawLine( _
                            line, _
                            x1, y1, _
                            x2, y2)
                End Using

            End If
            gr.FillEllipse( _
                                        Brushes.Black, _
                                        x1 - 3, y1 - 3, 6, 6)
        Next

    End Sub
    Private Sub EngineTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Refresh invalidates the box and repaints it at once, so PictureBox1_Paint rereads all
        ' eleven values.
        PictureBox1.Refresh()
    End Sub

    Private Sub AirTemp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Redraws the whole AirTemp graph from all sixteen current values.
        PictureBox2.Refresh()
    End Sub

    Private Sub BatteryVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Redraws the whole BatteryVolt graph from all seven current values.
        PictureBox3.Refresh()
    End Sub


End Class
