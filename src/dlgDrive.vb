Public Class dlgDrive

    Public pSetDrive As String

    Private clsDlg As New clsDialog
    Private sGetPath As String = ""

    Private sDrive() As String
    Private sName() As String
    Private iCnt As Integer = 0

    ''' <summary>
    ''' OKボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Combo item i was added from sDrive(i), so the selected index also picks the matching
        ' root path.
        pSetDrive = sDrive(cmbDrive.SelectedIndex)
        ' Callers append "LIST\"; a Windows drive name ends in "\", a Mono mount point may not.
        If Not pSetDrive.EndsWith("\") AndAlso Not pSetDrive.EndsWith("/") Then pSetDrive &= "\"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dlgDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pSetDrive = ""

        Try
            cmbDrive.Items.Clear()
            ' DropDownList allows no typed text, so the selection always maps to a listed drive.
            cmbDrive.DropDownStyle = ComboBoxStyle.DropDownList

            cmbDrive.BeginUpdate()                                  'コンボボックス書き込み開始

            Dim drive As IO.DriveInfo
            For Each drive In IO.DriveInfo.GetDrives

                ' Both arrays grow by one per drive, keeping entry i in step with combo item i.
                ReDim Preserve sDrive(iCnt)
                ReDim Preserve sName(iCnt)
                sDrive(iCnt) = drive.Name
                ' The volume label can be read only from a ready drive, so others show "Not
                ' Ready".
                ' A drive whose label cannot be read is listed as not ready, and the loop goes on.
                Try
                    If drive.IsReady = True Then
                        sName(iCnt) = drive.VolumeLabel
                    Else
                        sName(iCnt) = "Not Ready"
                    End If
                Catch ex As Exception
                    sName(iCnt) = "Not Ready"
                End Try

                cmbDrive.Items.Add(sDrive(iCnt) & " : " & sName(iCnt))
                iCnt += 1
            Next

        Catch ex As Exception
        End Try

        cmbDrive.EndUpdate()                                                'コンボボックス書き込み終了
        If (iCnt > 0) Then
            ' Preselect the last drive listed.
            cmbDrive.SelectedIndex = iCnt - 1
        End If

    End Sub

End Class
