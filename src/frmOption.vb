''' <summary>
''' A settings dialog for a default printer name and thirty numeric category points, all held in
''' shared fields of basORCA_RyoyoKubun. On Load it fills the printer combo box with printer names,
''' then copies the shared values into the controls. On Save it writes the controls back into those
''' same shared fields and then calls Put_Sys. Cancel only closes the form. Because the boxes are
''' the only place edits live until Save, closing without saving leaves the shared fields exactly as
''' Load found them.
''' </summary>
Public Class frmOption
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Nothing is written back here. Load only reads the module fields, so cancelling discards
        ' every edit made in the boxes.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the printer name and the thirty category points into the shared module fields, then
    ''' persists them with Put_Sys. If a box does not parse, the saved values are read back, the
    ''' error is shown and the dialog stays open.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' This receives the status returned by Put_Sys or Get_Sys. Only an exception, not this
        ' value, decides whether the dialog stays open or closes.
        Dim lngRes As Integer = 0
        '
        Try
            ' This is assigned before any number is parsed; a later parse failure reads the saved
            ' name back in the Catch.
            basORCA_RyoyoKubun.strDefaultPrinterName = Me.cmbPrinter.Text
            '
            If Me.txtTen1.Text.Length = 0 Then
                ' The Length = 0 test catches only a truly empty box, which is stored as 0 and
                ' shown as "0" the next time the dialog opens. A box holding a single space is not
                ' empty, so it goes to Integer.Parse instead.
                basORCA_RyoyoKubun.intRyoyoTensu(1) = 0
            Else
                ' Integer.Parse accepts surrounding spaces and a sign, so " 7 " gives 7 and "-5"
                ' gives -5. "1,200", "12.5", a box of only spaces, or a number beyond the Int32
                ' range throws. The Catch below then ends the save partway and reads the saved
                ' values back, so categories before this one lose their new values.
                basORCA_RyoyoKubun.intRyoyoTensu(1) = Integer.Parse(Me.txtTen1.Text)
            End If
            ' Boxes 2 to 30 repeat the same rule. txtTenN always feeds intRyoyoTensu(N), so
            ' element 0 of the array is never touched by this form. A new category needs its own
            ' box, a block here and a matching line in Load.
            If Me.txtTen2.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(2) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(2) = Integer.Parse(Me.txtTen2.Text)
            End If
            If Me.txtTen3.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(3) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(3) = Integer.Parse(Me.txtTen3.Text)
            End If
            If Me.txtTen4.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(4) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(4) = Integer.Parse(Me.txtTen4.Text)
            End If
            If Me.txtTen5.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(5) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(5) = Integer.Parse(Me.txtTen5.Text)
            End If
            If Me.txtTen6.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(6) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(6) = Integer.Parse(Me.txtTen6.Text)
            End If
            If Me.txtTen7.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(7) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(7) = Integer.Parse(Me.txtTen7.Text)
            End If
            If Me.txtTen8.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(8) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(8) = Integer.Parse(Me.txtTen8.Text)
            End If
            If Me.txtTen9.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(9) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(9) = Integer.Parse(Me.txtTen9.Text)
            End If
            If Me.txtTen10.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(10) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(10) = Integer.Parse(Me.txtTen10.Text)
            End If
            If Me.txtTen11.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(11) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(11) = Integer.Parse(Me.txtTen11.Text)
            End If
            If Me.txtTen12.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(12) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(12) = Integer.Parse(Me.txtTen12.Text)
            End If
            If Me.txtTen13.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(13) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(13) = Integer.Parse(Me.txtTen13.Text)
            End If
            If Me.txtTen14.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(14) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(14) = Integer.Parse(Me.txtTen14.Text)
            End If
            If Me.txtTen15.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(15) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(15) = Integer.Parse(Me.txtTen15.Text)
            End If
            If Me.txtTen16.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(16) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(16) = Integer.Parse(Me.txtTen16.Text)
            End If
            If Me.txtTen17.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(17) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(17) = Integer.Parse(Me.txtTen17.Text)
            End If
            If Me.txtTen18.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(18) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(18) = Integer.Parse(Me.txtTen18.Text)
            End If
            If Me.txtTen19.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(19) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(19) = Integer.Parse(Me.txtTen19.Text)
            End If
            If Me.txtTen20.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(20) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(20) = Integer.Parse(Me.txtTen20.Text)
            End If
            If Me.txtTen21.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(21) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(21) = Integer.Parse(Me.txtTen21.Text)
            End If
            If Me.txtTen22.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(22) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(22) = Integer.Parse(Me.txtTen22.Text)
            End If
            If Me.txtTen23.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(23) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(23) = Integer.Parse(Me.txtTen23.Text)
            End If
            If Me.txtTen24.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(24) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(24) = Integer.Parse(Me.txtTen24.Text)
            End If
            If Me.txtTen25.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(25) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(25) = Integer.Parse(Me.txtTen25.Text)
            End If
            If Me.txtTen26.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(26) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(26) = Integer.Parse(Me.txtTen26.Text)
            End If
            If Me.txtTen27.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(27) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(27) = Integer.Parse(Me.txtTen27.Text)
            End If
            If Me.txtTen28.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(28) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(28) = Integer.Parse(Me.txtTen28.Text)
            End If
            If Me.txtTen29.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(29) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(29) = Integer.Parse(Me.txtTen29.Text)
            End If
            If Me.txtTen30.Text.Length = 0 Then
                basORCA_RyoyoKubun.intRyoyoTensu(30) = 0
            Else
                basORCA_RyoyoKubun.intRyoyoTensu(30) = Integer.Parse(Me.txtTen30.Text)
            End If

            ' Put_Sys is reached only after all thirty boxes have parsed. It therefore always sees
            ' a complete set of values from this click. If Put_Sys itself throws, the Catch below
            ' handles it the same way as a parse failure.
            lngRes = basORCA_RyoyoKubun.Put_Sys()
        Catch ex As Exception
            ' The values are restored before the message is shown. At that point the module fields
            ' hold a mix of new and old values, and Get_Sys replaces them, including the printer
            ' name. The text boxes are not reset, so the user still sees what they typed and can
            ' correct the bad box and save again.
            lngRes = basORCA_RyoyoKubun.Get_Sys()
            ' Only the exception's own text is shown. For a FormatException this does not say
            ' which of the thirty boxes failed.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Me.Close after End Try would otherwise run and close the dialog even after a failed
            ' save.
            Exit Sub
        End Try
        '
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler is the only place the controls are filled from the module. It runs each time
    ''' the form is shown, so it always reflects the current shared values, including any restored
    ''' by Get_Sys.
    ''' </summary>
    Private Sub frmOption_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This receives the printer-list helper's return value. Nothing below depends on it, and
        ' the form loads the same way whatever it returns.
        Dim lngRes As Integer = 0
        '
        Me.Icon = frmMain.Icon
        'Comboboxにプリンタ一覧を設定する
        lngRes = Add_PrinterName2WAKOComb(cmbPrinter)
        ' The combo list is filled before this line, so the saved name is applied to a combo that
        ' already holds the printer names. Save later reads cmbPrinter.Text, so an unchanged combo
        ' writes the same name back.
        Me.cmbPrinter.Text = basORCA_RyoyoKubun.strDefaultPrinterName
        '
        Me.txtTen1.Text = basORCA_RyoyoKubun.intRyoyoTensu(1).ToString()
        ' Integer.ToString gives plain digits with a leading minus for negatives, for example 1200
        ' becomes "1200" and -5 becomes "-5". Integer.Parse in Save accepts both, so opening and
        ' saving without edits stores every value unchanged.
        Me.txtTen2.Text = basORCA_RyoyoKubun.intRyoyoTensu(2).ToString()
        Me.txtTen3.Text = basORCA_RyoyoKubun.intRyoyoTensu(3).ToString()
        Me.txtTen4.Text = basORCA_RyoyoKubun.intRyoyoTensu(4).ToString()
        Me.txtTen5.Text = basORCA_RyoyoKubun.intRyoyoTensu(5).ToString()
        Me.txtTen6.Text = basORCA_RyoyoKubun.intRyoyoTensu(6).ToString()
        Me.txtTen7.Text = basORCA_RyoyoKubun.intRyoyoTensu(7).ToString()
        Me.txtTen8.Text = basORCA_RyoyoKubun.intRyoyoTensu(8).ToString()
        Me.txtTen9.Text = basORCA_RyoyoKubun.intRyoyoTensu(9).ToString()
        Me.txtTen10.Text = basORCA_RyoyoKubun.intRyoyoTensu(10).ToString()
        Me.txtTen11.Text = basORCA_RyoyoKubun.intRyoyoTensu(11).ToString()
        Me.txtTen12.Text = basORCA_RyoyoKubun.intRyoyoTensu(12).ToString()
        Me.txtTen13.Text = basORCA_RyoyoKubun.intRyoyoTensu(13).ToString()
        Me.txtTen14.Text = basORCA_RyoyoKubun.intRyoyoTensu(14).ToString()
        Me.txtTen15.Text = basORCA_RyoyoKubun.intRyoyoTensu(15).ToString()
        Me.txtTen16.Text = basORCA_RyoyoKubun.intRyoyoTensu(16).ToString()
        Me.txtTen17.Text = basORCA_RyoyoKubun.intRyoyoTensu(17).ToString()
        Me.txtTen18.Text = basORCA_RyoyoKubun.intRyoyoTensu(18).ToString()
        Me.txtTen19.Text = basORCA_RyoyoKubun.intRyoyoTensu(19).ToString()
        Me.txtTen20.Text = basORCA_RyoyoKubun.intRyoyoTensu(20).ToString()
        Me.txtTen21.Text = basORCA_RyoyoKubun.intRyoyoTensu(21).ToString()
        Me.txtTen22.Text = basORCA_RyoyoKubun.intRyoyoTensu(22).ToString()
        Me.txtTen23.Text = basORCA_RyoyoKubun.intRyoyoTensu(23).ToString()
        Me.txtTen24.Text = basORCA_RyoyoKubun.intRyoyoTensu(24).ToString()
        Me.txtTen25.Text = basORCA_RyoyoKubun.intRyoyoTensu(25).ToString()
        Me.txtTen26.Text = basORCA_RyoyoKubun.intRyoyoTensu(26).ToString()
        Me.txtTen27.Text = basORCA_RyoyoKubun.intRyoyoTensu(27).ToString()
        Me.txtTen28.Text = basORCA_RyoyoKubun.intRyoyoTensu(28).ToString()
        Me.txtTen29.Text = basORCA_RyoyoKubun.intRyoyoTensu(29).ToString()
        ' This reads index 30, so intRyoyoTensu must have an upper bound of at least 30. Otherwise
        ' Load throws before the form appears.
        Me.txtTen30.Text = basORCA_RyoyoKubun.intRyoyoTensu(30).ToString()
    End Sub
End Class
