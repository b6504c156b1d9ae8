' Wraps the Windows Forms folder and open-file dialogs and fills a drop-down with the machine's
' drives. Each method returns True only when the user confirms a choice or at least one drive is
' listed. Chosen paths come back through ByRef arguments, which keep their old value when the
' result is False. Every exception is swallowed, so callers see only the Boolean.
Option Explicit On

Public Class clsDialog

    Public Function dlgFolderBrowser(sCaption As String, sFirstPath As String, ByRef sSetPath As String, _
                                     Optional ByVal bNewFolder As Boolean = True) As Boolean

        ' The dialog is disposed after the Try block, so it is released whether ShowDialog
        ' succeeded, was cancelled or threw.
        Dim fbDialog = New System.Windows.Forms.FolderBrowserDialog
        Dim bRet As Boolean = False

        Try

            fbDialog.Description = sCaption
            ' Rooting at MyComputer lets the user browse every drive, and SelectedPath then
            ' preselects sFirstPath inside that tree.
            fbDialog.RootFolder = Environment.SpecialFolder.MyComputer
            fbDialog.SelectedPath = sFirstPath
            fbDialog.ShowNewFolderButton = bNewFolder

            If fbDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                sSetPath = fbDialog.SelectedPath
                bRet = True

            End If

        Catch ex As Exception

        End Try

        fbDialog.Dispose()

        Return bRet

    End Function

    ''' <summary>
    ''' Lists each drive as its name, " : " and its volume label, so a ready drive C:\ labelled Data
    ''' shows as "C:\ : Data". A drive that is not ready shows "Not Ready" instead, since its label
    ''' can't be read.
    ''' </summary>
    Public Function dlgDrive(ByVal cmbDrive As ComboBox, ByRef sSetPath As String) As Boolean

        Dim iLoop As Integer
        Dim sDrive() As String
        Dim sName() As String
        Dim sWork As IO.DriveInfo
        Dim bRet As Boolean = False

        iLoop = 0

        Try
            cmbDrive.Items.Clear()

            cmbDrive.DropDownStyle = ComboBoxStyle.DropDownList

            cmbDrive.BeginUpdate()

            For Each sWork In IO.DriveInfo.GetDrives()

                ' sDrive and sName grow by one slot per drive with ReDim Preserve and serve only
                ' to build the item text.
                ReDim Preserve sDrive(iLoop)
                ReDim Preserve sName(iLoop)
                sDrive(iLoop) = sWork.Name

                'Drive Name
                If sWork.IsReady Then
                    sName(iLoop) = sWork.VolumeLabel
                Else
                    sName(iLoop) = "Not Ready"
                End If

                cmbDrive.Items.Add(sDrive(iLoop) & " : " & sName(iLoop))

                iLoop = iLoop + 1

            Next
        Catch ex As Exception

        End Try

        ' iLoop counts the drives added, so it is nonzero even when a later drive throws; the list
        ' then keeps the drives added so far and the first one is selected.
        If iLoop > 0 Then

            cmbDrive.EndUpdate()
            cmbDrive.SelectedIndex = 0

            bRet = True

        End If

        Return bRet

    End Function

    Public Function dlgOpenFile(sCaption As String, sDefaultName As String, _
                                sFirstPath As String, sFilter As String, _
                                ByRef sSetFileName As String, _
                                Optional ByVal CheckFile As Boolean = True, Optional ByVal CheckPath As Boolean = True) As Boolean

        Dim ofDialog = New System.Windows.Forms.OpenFileDialog
        Dim bRet As Boolean = False

        Try
            ofDialog.Title = sCaption
            ofDialog.FileName = sDefaultName
            ofDialog.InitialDirectory = sFirstPath
            ofDialog.Filter = sFilter
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so browsing doesn't change where relative paths resolve.
            ofDialog.RestoreDirectory = True
            ' With CheckFile True the dialog itself refuses names that don't exist, so a True
            ' result means the file was there when it was picked.
            ofDialog.CheckFileExists = CheckFile
            ofDialog.CheckPathExists = CheckPath

            If ofDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sSetFileName = ofDialog.FileName
                bRet = True
            End If

        Catch ex As Exception

        End Try

        ofDialog.Dispose()

        Return bRet

    End Function

End Class
