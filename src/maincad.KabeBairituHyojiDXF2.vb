' Writes one DXF TEXT entity to the open file fileNO that labels the current wall (KabeNumber)
' with its multiplier from CadData column 10. It places the label by the wall's orientation: above
' a horizontal wall, rotated 90 degrees beside a vertical wall, or near the midpoint of a sloped
' wall.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub KabeBairituHyojiDXF2()
        'ｶベ倍率も書く
        Dim mojigire As String = ""
        ' Nothing is written unless SetugoKekkaKeisanCHK is True, and nothing is written when
        ' column 20 is nonzero; otherwise fileNO must already be open for output.
        If SetugoKekkaKeisanCHK = False Then Exit Sub

        '開口による倍率のとき必要なし
        If CadData(KabeNumber, 20) <> 0 Then
            Exit Sub
        End If

        ' Both branches use the same format, so the label always has two decimals, e.g. 2.5 gives
        ' "2.50".
        If InStr(Str(CadData(KabeNumber, 10)), ".") = 0 Then
            mojigire = Format(CadData(KabeNumber, 10), "0.00")

        Else
            mojigire = Format(CadData(KabeNumber, 10), "0.00")
        End If

        ' Only a value of exactly 30 gets the prefix, giving "特30.00".
        If (CadData(KabeNumber, 10) = 30) Then 'それ以外の理由⇒"特例"

            mojigire = "特" & mojigire

        End If


        ' Equal Y ends mean a horizontal wall; the text is centred by taking half of 200 units per
        ' character off the X midpoint, e.g. ends at X 0 and 1000 with "2.50" give 500 - 400 =
        ' 100, before the DxfWidthX(0) offset.
        If CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
            ' Group-code pairs: layer 9, colour 1, insertion point, height 250, text, width
            ' factor, rotation, then code 0 to close the entity.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "9")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     1")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2 - DxfWidthX(0) - Len(mojigire) * 200 / 2)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + 100)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, mojigire)
            PrintLine(fileNO, " 41")
            ' The width factor is 0 when DxfCADType is 0 and 0.8 otherwise.
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")

        ElseIf CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "9")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     1")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - 100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2 - DxfWidthY(0) - Len(mojigire) * 200 / 2)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, mojigire)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "90")

            PrintLine(fileNO, "  0")


        Else


            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "9")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     1")
            PrintLine(fileNO, " 10")
            ' For a sloped wall the full estimated length, not half, is subtracted from X, and the
            ' text is raised 125 units.
            PrintLine(fileNO, (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2 - DxfWidthX(0) - Len(mojigire) * 200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2 - DxfWidthY(0) + 125)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, mojigire)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")

        End If


    End Sub



End Class
