Option Strict Off
Option Explicit On 

Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

#Region "Backup & Restore"

    ''' <summary>
    ''' Overwrites the data file with a chosen backup. No is the default button in both
    ''' confirmations, so pressing Enter cancels.
    ''' </summary>
    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRestore.Click

        Try

            Dim strMessage As String
            Dim blnYesOrNo As Boolean
            Dim tblNewData As DataTable
            Dim strRestoreFromPath As String

            strMessage = "Restoring a data file will permanently overwrite the contents of your existing"
            strMessage = strMessage & " data file. Are you sure you want to continue?"

            If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

            ' An empty path ends the restore before the second confirmation is shown.
            strRestoreFromPath = GetRestoreFromFolderFile()
            If strRestoreFromPath = "" Then Exit Sub

            strMessage = "Please confirm again that you wish to restore your data file." & vbCrLf & vbCrLf
            strMessage = strMessage & "This is an irreversible operation."

            If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

            ' The grid is bound to an empty table and its columns rebuilt before the data file is
            ' overwritten.
            tblNewData = New DataTable()           'remove the grid's data
            GridEX1.SetDataBinding(tblNewData, "")
            GridEX1.RetrieveStructure()

            StatusBar1.Panels(1).Text = ""        'clear status bar
            lblCaption.Text = ""                  'clear caption

            'copy the backed up data file
            blnYesOrNo = CopyDatabase(strRestoreFromPath, gobjSettings.DataFileFolder & "\" & gobjSettings.DataFileName)

            ' Groups and their items are rebuilt whether or not the copy succeeded. The result
            ' message is shown only afterwards.
            AddGroups()
            AddGroupListItems()

            ' The first item of the selected group is reopened only in the contacts/notes view. In
            ' the organizer view the grid is left unbound.
            If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                If Not CurrentViewIsOrganizer Then
                    OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedGroup.Items(0), True)
                    ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                End If
            End If

            If blnYesOrNo = True Then
                MsgBox("Data file has been restored.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information)
            Else
                MsgBox("Data file could not be restored. Please try again later.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            HandleException(ex, True)
        End Try


    End Sub

#End Region

#Region "Change View"

    ''' <summary>
    ''' Toggles between the contacts/notes grid and the organizer. The flag holds the view being
    ''' left, so the true branch switches to contacts/notes.
    ''' </summary>
    Private Sub ChangeView()

        Try

            If mblnCurrentViewIsOrganizer = True Then

                '"Contacts/Notes" is clicked 

                For Each objControl As Control In pnlRightGridAbcContainer.Controls
                    ' Hides any ScheduleView in the shared panel so it does not cover the grid.
                    If objControl.Name = "ScheduleView" Then objControl.Visible = False
                Next

                m_strCurrentFormTextForOrganizer = Me.Text
                Me.Text = m_strCurrentFormTextForContactsNotes

                pnlABC.Visible = True
                pnlGrid.Visible = True

                ' With no selected item, the first item of the selected group is opened and
                ' selected so the caption below has text.
                If ButtonBar1.SelectedItem Is Nothing Then
                    If ButtonBar1.SelectedGroup.Items.Count > 0 Then
                        OwnButtonBarItemClickEventHandler(ButtonBar1.SelectedGroup.Items(0), False)
                        ButtonBar1.SelectedItem = ButtonBar1.SelectedGroup.Items(0)
                    End If
                End If

                lblCaption.Text = " " & ButtonBar1.SelectedItem.Text

                ' Button 14 is labelled with the view it switches to, not the one showing.
                ToolBar.Buttons(14).ToolTipText = "Organizer"
                ToolBar.Buttons(14).Text = "Organizer"

                mnuShowHideOrganizer.Text = "&Organizer"

                If UCase(strDisplayedGroup) = "NOTESGROUP" Then
                    imgCornerIcon.Image = imgNotesIcon.Image
                Else
                    imgCornerIcon.Image = imgAddIcon.Image
                End If

                mblnCurrentViewIsOrganizer = False

            Else

                '"Organizer" is clicked 

                m_strCurrentFormTextForContactsNotes = Me.Text
                Me.Text = m_strCurrentFormTextForOrganizer

                pnlGrid.Visible = False
                pnlABC.Visible = False

                ' The organizer control is added to the panel and sized to it only on the first
                ' switch. Later switches reuse it.
                If mblnOrganizerIsLoaded = False Then
                    movwOrganizer.FormMainInstance = Me
                    pnlRightGridAbcContainer.Controls.Add(movwOrganizer)
                    movwOrganizer.Size = pnlRightGridAbcContainer.Size

                    mblnOrganizerIsLoaded = True
                Else

                    For Each objControl As Control In pnlRightGridAbcContainer.Controls
                        If objControl.Name = "ScheduleView" Then objControl.Visible = False
                    Next

                    lblCaption.Text = " " & Format(movwOrganizer.Calendar.CurrentDate, "Long Date") & " - Organizer"
                End If

                ToolBar.Buttons(14).ToolTipText = "Contacts/Notes"
                ToolBar.Buttons(14).Text = "Contacts/Notes"

                mnuShowHideOrganizer.Text = "&Contacts/Notes"

                imgCornerIcon.Image = imgOrganizerIcon.Image

                mblnCurrentViewIsOrganizer = True

            End If

            ' Calls the resize handler directly so the newly shown panels are laid out at once.
            Me.frmMainNew_Resize(New Object, New System.EventArgs())

        Catch ex As Exception
            HandleException(ex, True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Toolbar buttons 0, 2 and 4 go with the New, Delete and Print menu items. Keep this list in
    ''' step with EnableButtonsAndMenus.
    ''' </summary>
    Public Sub DisableButtonsAndMenus()
        ToolBar.Buttons(0).Enabled = False
        ToolBar.Buttons(2).Enabled = False
        ToolBar.Buttons(4).Enabled = False
        mnuNew.Enabled = False
        mnuDelete.Enabled = False
        mnuPrint.Enabled = False
    End Sub

    Public Sub EnableButtonsAndMenus()
        ToolBar.Buttons(0).Enabled = True
        ToolBar.Buttons(2).Enabled = True
        ToolBar.Buttons(4).Enabled = True
        mnuNew.Enabled = True
        mnuDelete.Enabled = True
        mnuPrint.Enabled = True
    End Sub

End Class
