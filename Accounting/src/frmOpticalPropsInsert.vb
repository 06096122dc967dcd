' Provides a Windows Forms dialog for entering or editing one eye's optical prescription (SPH,
' CYL, AXIS, ADD, heights, IPDs, prism, tint) plus an optional scanned prescription image, all
' held in one BOOpticalProps object. The constructor fills the form from that object when its ID
' is positive and otherwise leaves both eye panels enabled for a new entry. On OK, each enabled
' eye panel copies its values and the shared tint, date and image fields into the same object and
' passes it to InsertUpdate, which writes it through BLOpticalProps. SQL errors are reported in
' message boxes instead of being rethrown.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.CompilerServices

Public Class frmOpticalPropsInsert


    ''' <summary>
    ''' Shared by the constructor, btnOK_Click and InsertUpdate; the OK handler overwrites it once
    ''' per enabled eye, so it holds whichever eye was written last.
    ''' </summary>
    Dim boOpticalProps As BOOpticalProps

    Public Sub New(ByVal _boOpticalProps As BOOpticalProps)
        MyBase.New
        InitializeComponent

        boOpticalProps = _boOpticalProps

        ' A positive ID means an existing row, which belongs to exactly one eye, so the panel for
        ' the other eye is disabled; this also controls which branches btnOK_Click runs.
        If boOpticalProps.ID > 0 Then
            mskIDate.SelectedDate = boOpticalProps.IDate
            If boOpticalProps.IsLeft Then
                gbxRight.Enabled = False
                cboSPHL.Text = boOpticalProps.SPH
                cboCYLL.Text = boOpticalProps.CYL
                cboAXISL.Text = boOpticalProps.AXIS
                cboADDL.Text = boOpticalProps.ADD

                txtHeightL.Text = boOpticalProps.Height
                txtDistanceIPDL.Text = boOpticalProps.DistanceIPD
                txtNearIPDL.Text = boOpticalProps.NearIPD
                txtPRISML.Text = boOpticalProps.PRISM
                txtPrismBaseL.Text = boOpticalProps.PrismBase
            Else
                gbxLeft.Enabled = False
                cboSPH.Text = boOpticalProps.SPH
                cboCYL.Text = boOpticalProps.CYL
                cboAXIS.Text = boOpticalProps.AXIS
                cboADD.Text = boOpticalProps.ADD

                txtHeight.Text = boOpticalProps.Height
                txtDistanceIPD.Text = boOpticalProps.DistanceIPD
                txtNearIPD.Text = boOpticalProps.NearIPD
                txtPRISM.Text = boOpticalProps.PRISM
                txtPrismBase.Text = boOpticalProps.PrismBase
            End If

            rdbFullColor.Checked = boOpticalProps.FullColor
            rdbGradual.Checked = boOpticalProps.Gradual
            txtColorPercentage.Text = boOpticalProps.ColorPercentage

            If boOpticalProps.Prescription IsNot Nothing Then
                ' The stream stays open for as long as the image uses it.
                Dim MS As New MemoryStream(boOpticalProps.Prescription, 0, boOpticalProps.Prescription.Length)
                MS.Write(boOpticalProps.Prescription, 0, boOpticalProps.Prescription.Length)
                ' The stream position is reset to the start so Image.FromStream reads the image
                ' from its first byte.
                MS.Position = 0
                pbxPrescription.BackgroundImage = Image.FromStream(MS, True)

            End If
        Else
            ' For a new record both panels stay enabled, and the date starts from the text of the
            ' main form's clock label.
            mskIDate.SelectedDate = frmMain.lblNow.Text
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A date that fails CheckDate stops the save before any field on the object is changed.
        If CheckDate(mskIDate) = False Then
            Exit Sub
        End If
        ' The right eye is handled before the left, so for a new record the right-eye row is
        ' written first.
        If gbxRight.Enabled = True Then
            boOpticalProps.ADD = cboADD.Text
            boOpticalProps.AXIS = cboAXIS.Text
            ' Val keeps only the leading number, so "40%" gives 40 and an empty box gives 0.
            boOpticalProps.ColorPercentage = Val(txtColorPercentage.Text)
            boOpticalProps.CYL = cboCYL.Text
            boOpticalProps.DistanceIPD = txtDistanceIPD.Text
            boOpticalProps.FullColor = rdbFullColor.Checked
            boOpticalProps.Gradual = rdbGradual.Checked
            boOpticalProps.Height = txtHeight.Text
            boOpticalProps.IDate = mskIDate.SelectedDate
            boOpticalProps.IsLeft = False
            boOpticalProps.NearIPD = txtNearIPD.Text
            boOpticalProps.PRISM = txtPRISM.Text
            boOpticalProps.PrismBase = txtPrismBase.Text
            boOpticalProps.SPH = cboSPH.Text

            If pbxPrescription.BackgroundImage IsNot Nothing Then
                Using MS As New MemoryStream
                    ' The image is re-encoded in its own original format, and the bytes replace
                    ' any stored prescription; with no image, the stored bytes are cleared.
                    pbxPrescription.BackgroundImage.Save(MS, pbxPrescription.BackgroundImage.RawFormat)
                    boOpticalProps.Prescription = MS.ToArray()
                End Using
            Else
                boOpticalProps.Prescription = Nothing
            End If

            InsertUpdate(boOpticalProps)
        End If

        If gbxLeft.Enabled = True Then
            boOpticalProps.ADD = cboADDL.Text
            boOpticalProps.AXIS = cboAXISL.Text
            ' The tint, date and prescription fields come from shared controls, so the left-eye
            ' row gets the same values as the right-eye row.
            boOpticalProps.ColorPercentage = Val(txtColorPercentage.Text)
            boOpticalProps.CYL = cboCYLL.Text
            boOpticalProps.DistanceIPD = txtDistanceIPDL.Text
            boOpticalProps.FullColor = rdbFullColor.Checked
            boOpticalProps.Gradual = rdbGradual.Checked
            boOpticalProps.Height = txtHeightL.Text
            boOpticalProps.IDate = mskIDate.SelectedDate
            boOpticalProps.IsLeft = True
            boOpticalProps.NearIPD = txtNearIPDL.Text
            boOpticalProps.PRISM = txtPRISML.Text
            boOpticalProps.PrismBase = txtPrismBaseL.Text
            boOpticalProps.SPH = cboSPHL.Text

            If pbxPrescription.BackgroundImage IsNot Nothing Then
                Using MS As New MemoryStream
                    pbxPrescription.BackgroundImage.Save(MS, pbxPrescription.BackgroundImage.RawFormat)
                    boOpticalProps.Prescription = MS.ToArray()
                End Using
            Else
                boOpticalProps.Prescription = Nothing
            End If

            InsertUpdate(boOpticalProps)
        End If

        ' Raising the Cancel button's click ends the dialog through that button's handler, even if
        ' a save reported an error.
        btnCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' Works on the form's boOpticalProps field. The bo argument is not read, so both calls from
    ''' btnOK_Click act on that one shared object.
    ''' </summary>
    Private Sub InsertUpdate(ByVal bo As BOOpticalProps)
        Dim dbOpticalProps As New BLOpticalProps

        If boOpticalProps.ID > 0 Then
            Try
                dbOpticalProps.Update(boOpticalProps)
            Catch ex As SqlException
                ' SQL Server error 2601 is a duplicate key in a unique index, reported with a
                ' duplicate-entry message; any other SQL error shows a general failure message
                ' followed by ex.Message.
                If ex.Number = 2601 Then
                    MsgBox("مشخصات اپتیکال وارد شده تکراری است", MsgBoxStyle.Critical, "حسابداری نمونه")
                Else
                    MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات ثبت نشد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری نمونه")
                End If
            End Try
        Else
            Try
                dbOpticalProps.Insert(boOpticalProps)
            Catch ex As SqlException
                If ex.Number = 2601 Then
                    MsgBox("مشخصات اپتیکال وارد شده تکراری است", MsgBoxStyle.Critical, "حسابداری نمونه")
                Else
                    MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "اطلاعات ثبت نشد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "حسابداری نمونه")
                End If
                Exit Sub
            End Try
            ' If ID is positive after the insert, it is set back to 0. A left-eye pass in the same
            ' click then takes the insert branch again instead of updating the row just written.
            If boOpticalProps.ID > 0 Then
                boOpticalProps.ID = 0
            End If
        End If
    End Sub

    Private Sub btnPath_Click(sender As Object, e As EventArgs) Handles btnPath.Click
        Dim dlg As New OpenFileDialog
        ' Only .jpg files are offered in the picker.
        dlg.Filter = "ImageFiles|*.jpg"
        If dlg.ShowDialog = DialogResult.OK Then
            txtPath.Text = dlg.FileName
            Dim oldImage As Image = pbxPrescription.BackgroundImage
            ' The file is read fully into memory before decoding, so the file on disk is not held
            ' open by the image. The previous image is disposed only after it has been replaced in
            ' the picture box.
            pbxPrescription.BackgroundImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(dlg.FileName)))
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the picture box makes the next OK store no prescription image, because btnOK_Click
    ''' sets Prescription to Nothing when BackgroundImage is empty.
    ''' </summary>
    Private Sub RemovePrescription_Click(sender As Object, e As EventArgs) Handles RemovePrescription.Click
        Dim oldImage As Image = pbxPrescription.BackgroundImage
        pbxPrescription.BackgroundImage = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
        txtPath.Clear()
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        ' Hands the control's parent, the control itself and the key event to FocusNextControl.
        ' The other *_KeyDown handlers that call it follow the same pattern.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Enter moves focus straight to the right-eye SPH box. This handler has no Handles clause, so
    ''' it runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub cboIsLeft_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            cboSPH.Focus()
        End If
    End Sub

    Private Sub txtSPH_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCYL_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAXIS_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtADD_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtHeight_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDistanceIPD_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtNearIPD_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtPRISM_KeyDown(sender As Object, e As KeyEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Enter after the prism base jumps to the tint options, skipping any remaining controls in the
    ''' eye panel.
    ''' </summary>
    Private Sub txtPrismBase_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            rdbFullColor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the tint percentage moves focus to OK without saving; the save happens only when OK
    ''' is clicked.
    ''' </summary>
    Private Sub txtColorPercentage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtColorPercentage.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnOK.Focus()
        End If
    End Sub

    Private Sub rdbFullColor_KeyDown(sender As Object, e As KeyEventArgs) Handles rdbFullColor.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub rdbGradual_KeyDown(sender As Object, e As KeyEventArgs) Handles rdbGradual.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
