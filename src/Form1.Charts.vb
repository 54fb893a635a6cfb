' Draws the form's two fuel-map charts during WinForms paint events: a 2D line chart of two rows
' of the map against engine-speed columns, and an oblique pseudo-3D surface of the whole map with
' throttle as a third axis. On each paint, the menu item サブコン時燃料編集 decides which grid is read and
' which scale is used. When it is checked, the charts read DataGridViewUserControl2 on a fixed
' ±FI_max_Sub scale; otherwise they read DataGridViewUserControl1 on the FI_min_Full..FI_max_Full
' scale, each with its own pixel offsets. Both paints map a value v to screen y as v*Yrate +
' Yoffset and a column index to x by a fixed step from a left offset. The 2D paint also records
' each edited point's pixel position in Marker_X and Marker_Y, and fitocolor supplies the surface
' colours.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Half-range of the value axis in sub mode: both charts then span -2000 to +2000, and
    ''' fitocolor divides by it to scale magnitudes into 0..255.
    ''' </summary>
    Private Const FI_max_Sub As Integer = 2000

    '2次元
    Private Const Yoffset_2D_Sub As Integer = 150
    ''' <summary>
    ''' Pixel y where value zero lands on the 2D chart in full mode; sub mode uses Yoffset_2D_Sub
    ''' instead.
    ''' </summary>
    Private Const Yoffset_2D_Full As Integer = 275
    ''' <summary>
    ''' Left edge of the 2D plot; the frame, gridlines and column 0 all start here, and the frame
    ''' extends 700 pixels to the right.
    ''' </summary>
    Private Const Xoffset_2D As Integer = 45
    ''' <summary>
    ''' Horizontal pixels per engine-speed column in the 2D chart; the 700-pixel frame holds 28 such
    ''' steps.
    ''' </summary>
    Private Const Rstep_2D As Integer = 25
    '3次元


    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        ' Right alignment ends the left-axis labels at the given x, and centre alignment centres
        ' the rpm caption on its point.
        Dim NumRight As New StringFormat
        Dim NumCenter As New StringFormat
        NumRight.Alignment = StringAlignment.Far
        NumCenter.Alignment = StringAlignment.Center

        ' No 2D chart is drawn while the display-mode check box is cleared.
        If 表示モード切替.Checked = False Then
            Exit Sub
        End If

        Dim graph = e.Graphics
        Dim FI_max, FI_min As Single
        Dim Yrate As Single, Yoffset As Integer
        Dim Mydatagrid As DataGridView

        ' Grid, range and scale are chosen afresh on every paint: sub mode uses a symmetric ±2000
        ' range over the second grid, and full mode uses the full-range limits over the first
        ' grid.
        If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
            FI_min = -FI_max_Sub
            FI_max = FI_max_Sub
            Yoffset = Yoffset_2D_Sub

            Yrate = Yrate_2D_Sub
            Mydatagrid = DataGridViewUserControl2
        Else
            FI_min = FI_min_Full
            FI_max = FI_max_Full
            Yoffset = Yoffset_2D_Full
            Mydatagrid = DataGridViewUserControl1
            Yrate = Yrate_2D_Full
        End If
        '枠
        graph.DrawRectangle(New Pen(Color.Black, 1), New Rectangle(Xoffset_2D, CInt(FI_max * Yrate + Yoffset), 700, CInt(-Yrate * (FI_max - FI_min))))

        ' The frame above starts at the y of FI_max with height -Yrate*(FI_max - FI_min), which is
        ' positive only when Yrate is negative, that is, when larger values are drawn higher. This
        ' loop walks every integer value and marks multiples of 500 with a gridline, 6-pixel ticks
        ' on both sides and two labels; odd multiples of 250 get 4-pixel ticks. VB's Mod keeps the
        ' dividend's sign, so -250 Mod 500 is -250 and negative 250-marks get no tick. In sub mode
        ' the labels run -2000, -1500, ..., 2000.
        For i = CInt(FI_min) To CInt(FI_max)
            If (i Mod 500) = 0 Then
                ' The gridline is skipped at FI_max, where the frame's top edge already lies, but
                ' is drawn at FI_min.
                If i >= FI_min And i < FI_max Then
                    graph.DrawLine(New Pen(Color.LightGray, 1), Xoffset_2D, i * Yrate + Yoffset, Xoffset_2D + 700, i * Yrate + Yoffset)
                End If
                graph.DrawLine(New Pen(Color.Black, 1), Xoffset_2D, i * Yrate + Yoffset, Xoffset_2D + 6, i * Yrate + Yoffset)
                graph.DrawLine(New Pen(Color.Black, 1), Xoffset_2D + 694, i * Yrate + Yoffset, Xoffset_2D + 700, i * Yrate + Yoffset)
                ' {0,3:##0} pads to width 3 and right alignment ends the text at the frame edge;
                ' (i - 1.5)*Yrate - 5 shifts the label so it sits roughly level with its tick.
                graph.DrawString(String.Format("{0,3:##0}", i), New Font("ＭＳ Ｐゴシック", 10), Brushes.Black, Xoffset_2D, (i - 1.5) * Yrate + Yoffset - 5, NumRight)
                ' The right-hand label passes the Integer straight to DrawString and relies on
                ' implicit conversion to String.
                graph.DrawString(i, New Font("ＭＳ Ｐゴシック", 10), Brushes.Black, Xoffset_2D + 700, (i - 1.5) * Yrate + Yoffset - 5)
            ElseIf (i Mod 500) = 250 Then

                graph.DrawLine(New Pen(Color.Black, 1), Xoffset_2D, i * Yrate + Yoffset, Xoffset_2D + 4, i * Yrate + Yoffset)
                graph.DrawLine(New Pen(Color.Black, 1), Xoffset_2D + 696, i * Yrate + Yoffset, Xoffset_2D + 700, i * Yrate + Yoffset)
            End If
        Next
        graph.DrawString("噴射量(μS)", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.Black, 5, 10)
        graph.DrawString("噴射量(μS)", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.Black, 670 + 45, 10)
        '横軸(マップ検索部)


        For i = 0 To SPDCOLUM
            ' Even columns get an interior gridline, a 6-pixel tick and an rpm label of (i +
            ' 2)*500, so column 0 reads 1000 and column 2 reads 2000. Odd columns get only a
            ' 3-pixel tick, and no gridline is drawn at the first and last column, where the
            ' frame's sides are.
            If (i Mod 2) = 0 Then
                If i > 0 And i < SPDCOLUM Then
                    graph.DrawLine(New Pen(Color.LightGray, 1), i * Rstep_2D + Xoffset_2D, FI_max * Yrate + Yoffset + 1, i * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset)

                End If
                graph.DrawLine(New Pen(Color.Black, 1), i * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset, i * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset - 6)
                ' Starting the 5-wide label 0.9 of a column left of its tick roughly centres it
                ' under the tick.
                graph.DrawString(String.Format("{0,5:####0}", (i + 2) * 500), New Font("ＭＳ Ｐゴシック", 10), Brushes.Black, (i - 0.9) * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset + 5)
            Else
                graph.DrawLine(New Pen(Color.Black, 1), i * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset, i * Rstep_2D + Xoffset_2D, FI_min * Yrate + Yoffset - 3)

            End If
        Next

        graph.DrawString("エンジン回転数 (rpm)", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.Black, 395, 290, NumCenter)
        ' x2 and y2 survive each loop, so the last column's point, which no iteration draws as x1,
        ' can be drawn afterwards. The reference row picked in ComboBoxReferTh is drawn first as a
        ' thin dark-cyan polyline, so the edited row drawn next lies on top where they meet.
        Dim x1, x2, y1, y2 As Integer
        'プロットY軸
        For i = 0 To SPDCOLUM - 1
            x1 = i * Rstep_2D + Xoffset_2D
            x2 = (i + 1) * Rstep_2D + Xoffset_2D
            ' DataGridView's indexer takes (column, row), so i walks the engine-speed columns; the
            ' Object cell value is converted implicitly and mapped with the same value*Yrate +
            ' Yoffset as the axis.
            y1 = Mydatagrid(i, ComboBoxReferTh.SelectedIndex).Value * Yrate + Yoffset
            y2 = Mydatagrid(i + 1, ComboBoxReferTh.SelectedIndex).Value * Yrate + Yoffset
            graph.DrawLine(New Pen(Color.DarkCyan, 2), x1, y1, x2, y2)
            graph.FillEllipse(New SolidBrush(Color.DarkCyan), x1 - 2, y1 - 2, 4, 4)

        Next i
        graph.FillEllipse(New SolidBrush(Color.DarkCyan), x2 - 2, y2 - 3, 4, 4)

        ' The edited row is drawn thicker in blue, with one point per column that turns red where
        ' Marker_Select is set. Each point's pixel position is written to Marker_X/Marker_Y, which
        ' need SPDCOLUM + 1 entries and hold the positions from the latest paint.
        Dim Selectrow As Integer
        Selectrow = ComboBoxEditTh.SelectedIndex
        For i = 0 To SPDCOLUM - 1
            x1 = i * Rstep_2D + Xoffset_2D
            x2 = (i + 1) * Rstep_2D + Xoffset_2D
            y1 = Mydatagrid(i, Selectrow).Value * Yrate + Yoffset
            y2 = Mydatagrid(i + 1, Selectrow).Value * Yrate + Yoffset

            graph.DrawLine(New Pen(Color.Blue, 3), x1, y1, x2, y2)
            If Marker_Select(i) = True Then
                graph.FillEllipse(New SolidBrush(Color.Red), x1 - 3, y1 - 3, 6, 6)
            Else
                graph.FillEllipse(New SolidBrush(Color.Blue), x1 - 3, y1 - 3, 6, 6)
            End If
            Marker_X(i) = x1
            Marker_Y(i) = y1

        Next i
        ' The final column's marker uses the last x2, y2 and index SPDCOLUM, because the loop only
        ' draws x1 points.
        If Marker_Select(SPDCOLUM) = True Then
            graph.FillEllipse(New SolidBrush(Color.Red), x2 - 3, y2 - 3, 6, 6)
        Else
            graph.FillEllipse(New SolidBrush(Color.Blue), x2 - 3, y2 - 3, 6, 6)
        End If
        Marker_X(SPDCOLUM) = x2
        Marker_Y(SPDCOLUM) = y2

    End Sub

    ''' <summary>
    ''' Draws an oblique 3D view in which column i, throttle row t and value v go to x = i*Rstep_3D
    ''' + t*T3Dstep_3D + Xoffset_3D and y = v*Yrate + t*Tstep_3D + Yoffset + i*R3Dstep_3D. Walls,
    ''' floor, axes and labels go first and the surface quads last, so the surface lies on top.
    ''' Unlike the 2D chart, it draws regardless of the display-mode check box.
    ''' </summary>
    Private Sub PictureBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox5.Paint
        Dim NumRight As New StringFormat
        Dim NumCenter As New StringFormat
        NumRight.Alignment = StringAlignment.Far
        NumCenter.Alignment = StringAlignment.Center


        Dim graph = e.Graphics
        Dim NinjectionArea() As PointF
        Dim FI_max, FI_min As Single
        Dim Yrate As Single, Yoffset As Integer
        Dim Ystep As Integer
        Dim Mydatagrid As DataGridView
        ' Same mode switch as the 2D chart, with the 3D offset, scale and value-gridline step
        ' Ystep.
        If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
            FI_min = -FI_max_Sub
            FI_max = FI_max_Sub
            Mydatagrid = DataGridViewUserControl2
            Yoffset = Yoffset_3D_Sub
            Yrate = Yrate_3D_SUB
            Ystep = YStep_3D_SUB

        Else
            FI_min = FI_min_Full
            FI_max = FI_max_Full
            Mydatagrid = DataGridViewUserControl1
            Yoffset = Yoffset_3D_Full
            Yrate = Yrate_3d_Full
            Ystep = Ystep_3D_FULL

        End If

        '燃焼の描画　壁面
        Dim p0 As New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + 0 * R3Dstep_3D)
        Dim p3 As New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + 0 * Tstep_3D + Yoffset + 0 * R3Dstep_3D)
        Dim p2 As New PointF(SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
        Dim p1 As New PointF(SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)

        ' These four corners outline the back wall along the engine-speed axis at throttle row 0,
        ' from FI_min to FI_max; the 0 * terms are the general formula evaluated at t = 0.
        NinjectionArea = {p0, p3, p2, p1}
        graph.FillPolygon(New SolidBrush(Color.LightGray), NinjectionArea)
        graph.DrawPolygon(New Pen(Color.Black, 2), NinjectionArea)


        ' Value gridlines on the back wall run every Ystep, starting one step above FI_min, where
        ' the floor's edge already lies; each label is right-aligned at the wall's left edge.
        For i = CInt(FI_min + Ystep) To CInt(FI_max) Step Ystep
            graph.DrawLine(New Pen(Color.Gray, 1), 0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, i * Yrate + 0 * Tstep_3D + Yoffset + 0 * R3Dstep_3D, SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, i * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
            graph.DrawString(i, New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.DarkRed, 0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, i * Yrate + 0 * Tstep_3D + Yoffset + 2 * R3Dstep_3D - 2, NumRight)
        Next

        graph.DrawString("▲", New Font("ＭＳ Ｐゴシック", 14), Brushes.Red, Xoffset_3D - 33, 5)
        graph.DrawString("噴射量", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.DarkRed, Xoffset_3D - 13, 9)

        '燃焼の描画　壁面
        Dim p_0 As New PointF(SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
        Dim p_3 As New PointF(SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
        Dim p_2 As New PointF(SPDCOLUM * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + 20 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
        Dim p_1 As New PointF(SPDCOLUM * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 20 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)

        ' The second wall is the side at the last column, running across throttle rows 0 to 20.
        NinjectionArea = {p_0, p_3, p_2, p_1}
        graph.FillPolygon(New SolidBrush(Color.LightGray), NinjectionArea)
        graph.DrawPolygon(New Pen(Color.Black, 2), NinjectionArea)


        ' Unlike the back wall, these gridlines start at FI_min itself, and the labels sit at the
        ' far end of each line, pushed down by 33*R3Dstep_3D.
        For i = CInt(FI_min) To CInt(FI_max) Step Ystep
            graph.DrawLine(New Pen(Color.Gray, 1), SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, i * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D, SPDCOLUM * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, i * Yrate + 20 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
            graph.DrawString(i, New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.DarkRed, SPDCOLUM * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, i * Yrate + 20 * Tstep_3D + Yoffset + 33 * R3Dstep_3D - 2)
        Next

        graph.DrawString("▲", New Font("ＭＳ Ｐゴシック", 14), Brushes.Red, SPDCOLUM * Rstep_3D + Xoffset_3D + 70, 50)
        graph.DrawString("噴射量", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.DarkRed, SPDCOLUM * Rstep_3D + Xoffset_3D + 88, 54)


        '燃焼の描画　壁面
        Dim P__1 As New PointF(0 * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + 0 * R3Dstep_3D)
        Dim P__2 As New PointF(0 * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 20 * Tstep_3D + Yoffset + 0 * R3Dstep_3D)
        Dim P__3 As New PointF(SPDCOLUM * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 20 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
        Dim P__0 As New PointF(SPDCOLUM * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)

        ' The floor is the plane at FI_min covering all columns and throttle rows 0..20, filled
        ' darker than the walls.
        NinjectionArea = {P__1, P__2, P__3, P__0}
        graph.FillPolygon(New SolidBrush(Color.Gray), NinjectionArea)
        graph.DrawPolygon(New Pen(Color.Black, 2), NinjectionArea)

        ' Every fourth throttle row, six in all (0, 4, ..., 20), gets a floor line, a side-wall
        ' line and a percent label. With Treverse_3D the label is tq*5, otherwise (20 - tq)*5, so
        ' row 4 reads 20 or 80.
        For tq = 0 To 20 Step 4
            '上部格子
            graph.DrawLine(New Pen(Color.DarkGray, 1), 0 * Rstep_3D + tq * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + tq * Tstep_3D + Yoffset + 0 * R3Dstep_3D, SPDCOLUM * Rstep_3D + tq * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + tq * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
            '側面格子
            graph.DrawLine(New Pen(Color.Gray, 1), SPDCOLUM * Rstep_3D + tq * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + tq * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D, SPDCOLUM * Rstep_3D + tq * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + tq * Tstep_3D + Yoffset + SPDCOLUM * R3Dstep_3D)
            Dim tempTqint As Integer
            If Treverse_3D = True Then
                tempTqint = tq * 5
            Else
                tempTqint = (20 - tq) * 5
            End If
            graph.DrawString(tempTqint, New Font("ＭＳ Ｐゴシック", 10), Brushes.Black, 0 * Rstep_3D + tq * T3Dstep_3D + Xoffset_3D - 2, FI_min * Yrate + tq * Tstep_3D + Yoffset + 1 * R3Dstep_3D - 2, NumRight)
        Next
        ' The caption is drawn in a translated frame rotated 45 degrees, and ResetTransform
        ' restores the identity so later drawing uses plain coordinates.
        graph.TranslateTransform(190, 20)
        graph.RotateTransform(45)
        graph.DrawString("スロットル開度(%)", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.Black, Xoffset_3D - 20, 255)
        graph.ResetTransform()

        '回転数の線
        For i = 0 To SPDCOLUM Step 2
            ' Every second column except 0 gets a floor line across all throttle rows, a vertical
            ' line on the back wall and an rpm label of (i + 2)*500, matching the 2D axis.
            If i > 0 Then

                graph.DrawLine(New Pen(Color.DarkGray, 1), i * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + i * R3Dstep_3D, i * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 20 * Tstep_3D + Yoffset + i * R3Dstep_3D)

                '長軸との交点
                graph.DrawLine(New Pen(Color.Gray, 1), i * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_max * Yrate + 0 * Tstep_3D + Yoffset + i * R3Dstep_3D, i * Rstep_3D + 0 * T3Dstep_3D + Xoffset_3D, FI_min * Yrate + 0 * Tstep_3D + Yoffset + i * R3Dstep_3D)

                graph.DrawString((i + 2) * 500, New Font("ＭＳ Ｐゴシック", 10), Brushes.Black, i * Rstep_3D + 20 * T3Dstep_3D + Xoffset_3D + 2, FI_min * Yrate + 20 * Tstep_3D + Yoffset + i * R3Dstep_3D + 4, NumCenter)
            End If
        Next
        graph.TranslateTransform(200, 12)
        graph.RotateTransform(-2)
        graph.DrawString("エンジン回転数 (rpm)", New Font("ＭＳ Ｐゴシック", 10, FontStyle.Bold), Brushes.Black, Xoffset_3D + 14 * Rstep_3D, 290)
        graph.ResetTransform()

        '線の交差
        Dim fiValue4 As Single
        Dim fiValue5 As Single
        Dim fiValue6 As Single
        Dim fiValue7 As Single
        ' The surface has one quad per pair of neighbouring columns (0..28) and throttle rows
        ' (0..20), so the grid needs at least 29 columns and 21 rows. Quads are drawn row by row,
        ' then column by column, and later ones cover earlier ones where they overlap.
        For tv = 0 To 19
            For i = 0 To 27
                ' With Treverse_3D, screen row tv reads grid row tv; otherwise it reads 20 - tv,
                ' so screen row 0 shows grid row 20. The corners go round the quad as 4 = (i, tv),
                ' 5 = (i+1, tv), 6 = (i+1, tv+1) and 7 = (i, tv+1).
                If Treverse_3D = True Then
                    fiValue4 = Mydatagrid(i, tv).Value
                    fiValue5 = Mydatagrid(i + 1, tv).Value
                    fiValue6 = Mydatagrid(i + 1, tv + 1).Value
                    fiValue7 = Mydatagrid(i, tv + 1).Value
                Else
                    fiValue4 = Mydatagrid(i, 20 - tv).Value
                    fiValue5 = Mydatagrid(i + 1, 20 - tv).Value
                    fiValue6 = Mydatagrid(i + 1, 20 - tv - 1).Value
                    fiValue7 = Mydatagrid(i, 20 - tv - 1).Value
                End If
                ' CInt rounds each corner's value height in pixels before the oblique offsets are
                ' added.
                Dim ps4 As New PointF(i * Rstep_3D + tv * T3Dstep_3D + Xoffset_3D, CInt(fiValue4 * Yrate) + tv * Tstep_3D + Yoffset + i * R3Dstep_3D)
                Dim ps5 As New PointF((i + 1) * Rstep_3D + tv * T3Dstep_3D + Xoffset_3D, CInt(fiValue5 * Yrate) + tv * Tstep_3D + Yoffset + (i + 1) * R3Dstep_3D)
                Dim ps6 As New PointF((i + 1) * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(fiValue6 * Yrate) + (tv + 1) * Tstep_3D + Yoffset + (i + 1) * R3Dstep_3D)
                Dim ps7 As New PointF(i * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(fiValue7 * Yrate) + (tv + 1) * Tstep_3D + Yoffset + i * R3Dstep_3D)
                Dim psp = {ps4, ps5, ps6, ps7}

                ' A quad whose four corners share one screen y is skipped entirely, with no fill
                ' and no outline.
                If ps4.Y = ps5.Y And ps4.Y = ps6.Y And ps4.Y = ps7.Y Then

                Else
                    ' PathGradientBrush pairs SurroundColors with the path points in order, so
                    ' c1..c4 must follow ps4..ps7. The centre is put on ps4 with ps4's colour, and
                    ' the brush is disposed after each quad.
                    Dim aG As New Drawing2D.PathGradientBrush(psp)
                    Dim c1, c2, c3, c4 As Color


                    ' Each corner takes the colour of its own value. fitocolor takes an Integer,
                    ' so values are rounded first.
                    c1 = fitocolor(fiValue4, i)
                    c2 = fitocolor(fiValue5, i + 1)
                    c3 = fitocolor(fiValue6, i + 1)
                    c4 = fitocolor(fiValue7, i)

                    aG.SurroundColors = New Color() {c1, c2, c3, c4}

                    aG.CenterPoint = ps4
                    aG.CenterColor = c1
                    graph.FillPolygon(aG, psp)
                    graph.DrawPolygon(Pens.Black, psp)
                    aG.Dispose()

                    ' Extra vertical lines run from the floor up to corner 7: along column 0 at
                    ' every other throttle row, and along the last screen row at every even
                    ' column. They give the surface visible edges down to the floor.
                    If i = 0 And tv Mod 2 = 1 Then
                        graph.DrawLine(Pens.Black, i * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(FI_min * Yrate) + (tv + 1) * Tstep_3D + Yoffset + i * R3Dstep_3D, i * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(fiValue7 * Yrate) + (tv + 1) * Tstep_3D + Yoffset + i * R3Dstep_3D)
                    End If
                    If tv = 19 And i Mod 2 = 0 Then
                        graph.DrawLine(Pens.Black, i * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(FI_min * Yrate) + (tv + 1) * Tstep_3D + Yoffset + i * R3Dstep_3D, i * Rstep_3D + (tv + 1) * T3Dstep_3D + Xoffset_3D, CInt(fiValue7 * Yrate) + (tv + 1) * Tstep_3D + Yoffset + i * R3Dstep_3D)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Maps a value to a surface colour. Sub mode scales |num| by 255/FI_max_Sub and passes the
    ''' result to ans, so -1000 gives 127.5. Full mode uses 13 fixed bands running from deep blue
    ''' through cyan, green and yellow to red. With no declared return type the function returns
    ''' Object, which callers convert to Color.
    ''' </summary>
    Private Function fitocolor(ByVal num As Integer, ByVal r As Integer)
        If サブコン時燃料編集ToolStripMenuItem.Checked = True Then
            Return ans(Math.Abs(num) / (FI_max_Sub / 255))
        Else
            'シンプル版
            num = num / 1000
            If num < 0 Then
                Return Color.FromArgb(0, 0, 128)
            ElseIf num < 1 Then
                Return Color.FromArgb(0, 0, 255)
            ElseIf num < 2 Then
                Return Color.FromArgb(0, 85, 255)
            ElseIf num < 3 Then
                Return Color.FromArgb(0, 170, 255)
            ElseIf num < 4 Then
                Return Color.FromArgb(0, 255, 255)
            ElseIf num < 5 Then
                Return Color.FromArgb(0, 255, 170)
            ElseIf num < 6 Then
                Return Color.FromArgb(0, 255, 85)
            ElseIf num < 7 Then
                Return Color.FromArgb(0, 255, 0)
            ElseIf num < 8 Then
                Return Color.FromArgb(85, 255, 0)
            ElseIf num < 9 Then
                Return Color.FromArgb(170, 255, 0)
            ElseIf num < 10 Then
                Return Color.FromArgb(255, 255, 0)
            ElseIf num < 11 Then
                Return Color.FromArgb(255, 128, 0)
            Else
                Return Color.FromArgb(255, 0, 0)
            End If
        End If
    End Function

    Private Sub DataGridViewUserControl1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewUserControl1.CellClick

    End Sub

End Class
