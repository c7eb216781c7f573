' Saves and restores the main window's layout in a per-user Startup registry key, and switches the
' shared grid between collapsed-card, expanded-card and table views. SaveWindowSettings writes the
' window state, bounds, splitter position, icon size, per-group view codes and column widths as
' strings. SetWindowSettings reads the same value names back into the form fields and uses fixed
' defaults for missing ones. SetGridView then uses those fields to pick a view and, in table view,
' to size named columns. SaveButtonBarItems writes each button-bar item's group and position to
' the IntGroupItem table.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Janus.Windows.ButtonBar

Partial Public Class frmMainNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In organizer view the schedule's print document prints directly; otherwise a modal print
    ''' form is opened and told which data set to print.
    ''' </summary>
    Private Sub OwnMnuPrintClickEventHandler()
        If mblnCurrentViewIsOrganizer Then
            If Not movwOrganizer Is Nothing Then
                Try
                    ' Printing errors are passed to HandleException instead of reaching the menu
                    ' handler.
                    movwOrganizer.SchedulePrintDocument1.Print()
                Catch ex As Exception
                    modMain.HandleException(ex, True)
                End Try
            End If
        Else
            Dim frmPrnt As New frmPrintNew

            frmPrnt.FormMainInstance = Me

            ' Any displayed group other than "NotesGroup" prints addresses.
            If strDisplayedGroup = "NotesGroup" Then
                frmPrnt.ShowWhat = "NOTES"
            Else
                frmPrnt.ShowWhat = "ADDRESSES"
            End If
            ' ShowDialog blocks until the print form closes, so Dispose only runs after the user
            ' has finished with it.
            frmPrnt.ShowDialog(Me)
            frmPrnt.Dispose()
        End If
    End Sub

#Region " Window Settings "

    ''' <summary>
    ''' Every value is stored as a string through the "" &amp; concatenation, which is why
    ''' SetWindowSettings compares against "2" and converts with CInt and CShort.
    ''' </summary>
    Private Sub SaveWindowSettings()
        Dim objAppKey As RegistryKey = Nothing

        Try
            Dim regKey As RegistryKey

            objAppKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Startup", True)

            ' CreateSubKey's result is closed unused; the key is opened again with write access so that
            ' the SetValue calls below succeed.
            If objAppKey Is Nothing Then
                regKey = Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\Startup")
                regKey.Close()
                objAppKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Startup", True)
            End If

            ' A minimized state is never written, so the last normal or maximized state stays in
            ' the key; on reading, only "2" (Maximized) has any effect.
            If Not Me.WindowState = FormWindowState.Minimized Then
                objAppKey.SetValue("WindowState", "" & CType(Me.WindowState, Integer))
            End If

            ' Bounds are saved only in the Normal state, so the key keeps the restored size while
            ' the window is maximized.
            If (Not Me.WindowState = FormWindowState.Maximized) And (Not Me.WindowState = FormWindowState.Minimized) Then
                objAppKey.SetValue("Top", "" & Me.Top)
                objAppKey.SetValue("Left", "" & Me.Left)
                objAppKey.SetValue("Height", "" & Me.Height)
                objAppKey.SetValue("Width", "" & Me.Width)
            End If

            objAppKey.SetValue("SplitPosition", "" & SplitterLeft.SplitPosition)

            ' Only the selected group's view is checked; SetWindowSettings applies the stored size
            ' to every group, so the groups are kept in step.
            If ButtonBar1.SelectedGroup.View = ButtonBarView.LargeIcons Then
                objAppKey.SetValue("FiloBarIconSize", "Large")
            Else
                objAppKey.SetValue("FiloBarIconSize", "Small")
            End If

            objAppKey.SetValue("AddressView", "" & mintAddGridView)
            objAppKey.SetValue("NotesView", "" & mintNotesGridView)

            objAppKey.SetValue("CW_Add_Name", "" & mintAdd_Name)
            objAppKey.SetValue("CW_Add_Add", "" & mintAdd_Add)
            objAppKey.SetValue("CW_Add_City", "" & mintAdd_City)
            objAppKey.SetValue("CW_Add_PCode", "" & mintAdd_PCode)
            objAppKey.SetValue("CW_Add_Home1", "" & mintAdd_Home1)
            objAppKey.SetValue("CW_Add_Home2", "" & mintAdd_Home2)
            objAppKey.SetValue("CW_Add_Work1", "" & mintAdd_Work1)
            objAppKey.SetValue("CW_Add_Work2", "" & mintAdd_Work2)
            objAppKey.SetValue("CW_Add_Mobile", "" & mintAdd_Mobile)
            objAppKey.SetValue("CW_Add_Fax", "" & mintAdd_Fax)
            objAppKey.SetValue("CW_Add_Email", "" & mintAdd_Email)
            objAppKey.SetValue("CW_Add_Web", "" & mintAdd_Web)

            objAppKey.SetValue("CW_Note_Tile", "" & mintNote_Tile)
            objAppKey.SetValue("CW_Note_Date", "" & mintNote_Date)
            objAppKey.SetValue("CW_Note_Fld1", "" & mintNote_Fld1)
            objAppKey.SetValue("CW_Note_Fld2", "" & mintNote_Fld2)
            objAppKey.SetValue("CW_Note_Fld3", "" & mintNote_Fld3)
            objAppKey.SetValue("CW_Note_Fld4", "" & mintNote_Fld4)

            ' ShowCaption is always written as "No", and SetWindowSettings does not read it.
            objAppKey.SetValue("ShowCaption", "No")
            ' If an exception skips this line, the Finally block closes the key instead.
            objAppKey.Close()
        Catch ex As Exception
            modMain.HandleException(ex, True)
            ' Exit Sub inside Catch still runs the Finally block.
            Exit Sub
        Finally
            If Not objAppKey Is Nothing Then
                objAppKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' On first run the key is missing: it is created, WindowState is left alone, and every value
    ''' below falls back to its default.
    ''' </summary>
    Private Sub SetWindowSettings()
        Dim objAppKey As RegistryKey
        Dim grp As ButtonBarGroup

        Try
            objAppKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Startup", True)

            If objAppKey Is Nothing Then
                Dim regKey As RegistryKey
                regKey = Registry.CurrentUser.CreateSubKey("Software\Melvivik Systems\FiLO XP\Startup")
                regKey.Close()

                objAppKey = Registry.CurrentUser.OpenSubKey("Software\Melvivik Systems\FiLO XP\Startup", True)

            Else
                ' Only the maximized state is restored here; the saved Top, Left, Height and Width
                ' values are not read.
                If objAppKey.GetValue("WindowState") = "2" Then
                    Me.WindowState = FormWindowState.Maximized
                End If

            End If

            ' IIf evaluates both arms, so CInt runs even when the value is missing; CInt(Nothing)
            ' gives 0, which is discarded. A missing value therefore gives 91, and a stored "120"
            ' gives 120. A non-numeric stored string throws, and the remaining reads are skipped.
            SplitterLeft.SplitPosition = IIf(objAppKey.GetValue("SplitPosition") = Nothing, 91, CInt(objAppKey.GetValue("SplitPosition")))

            ' Only "Small" changes anything; "Large" or a missing value keeps the icon view and
            ' menu checks set at design time.
            If Not objAppKey.GetValue("FiloBarIconSize") Is Nothing Then
                If objAppKey.GetValue("FiloBarIconSize") = "Small" Then

                    For Each grp In ButtonBar1.Groups
                        grp.View = ButtonBarView.SmallIcons
                    Next

                    Me.CMBBar_LargeIcons.Checked = False
                    Me.CMBBar_SmallIcons.Checked = True

                End If
            End If

            ' The default 9 matches the collapsed-card case in SetGridView.
            mintAddGridView = CInt(IIf(objAppKey.GetValue("AddressView") = Nothing, 9, CInt(objAppKey.GetValue("AddressView"))))
            mintNotesGridView = CInt(IIf(objAppKey.GetValue("NotesView") = Nothing, 9, CInt(objAppKey.GetValue("NotesView"))))


            ' Widths are converted with CShort, so a stored value above 32767 overflows. The Catch
            ' then ends the method, and this field and the later ones keep their previous values.
            mintAdd_Name = CShort(IIf(objAppKey.GetValue("CW_Add_Name") = Nothing, 150, CShort(objAppKey.GetValue("CW_Add_Name"))))
            mintAdd_Add = CShort(IIf(objAppKey.GetValue("CW_Add_Add") = Nothing, 200, CShort(objAppKey.GetValue("CW_Add_Add"))))
            mintAdd_City = CShort(IIf(objAppKey.GetValue("CW_Add_City") = Nothing, 114, CShort(objAppKey.GetValue("CW_Add_City"))))
            mintAdd_PCode = CShort(IIf(objAppKey.GetValue("CW_Add_PCode") = Nothing, 72, CShort(objAppKey.GetValue("CW_Add_PCode"))))
            mintAdd_Home1 = CShort(IIf(objAppKey.GetValue("CW_Add_Home1") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Home1"))))
            mintAdd_Home2 = CShort(IIf(objAppKey.GetValue("CW_Add_Home2") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Home2"))))
            mintAdd_Work1 = CShort(IIf(objAppKey.GetValue("CW_Add_Work1") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Work1"))))
            mintAdd_Work2 = CShort(IIf(objAppKey.GetValue("CW_Add_Work2") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Work2"))))
            mintAdd_Mobile = CShort(IIf(objAppKey.GetValue("CW_Add_Mobile") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Mobile"))))
            mintAdd_Fax = CShort(IIf(objAppKey.GetValue("CW_Add_Fax") = Nothing, 122, CShort(objAppKey.GetValue("CW_Add_Fax"))))
            mintAdd_Email = CShort(IIf(objAppKey.GetValue("CW_Add_Email") = Nothing, 178, CShort(objAppKey.GetValue("CW_Add_Email"))))
            mintAdd_Web = CShort(IIf(objAppKey.GetValue("CW_Add_Web") = Nothing, 236, CShort(objAppKey.GetValue("CW_Add_Web"))))

            ' The note widths follow the same pattern, with defaults of 200, or 70 for the date
            ' column.
            mintNote_Tile = CShort(IIf(objAppKey.GetValue("CW_Note_Tile") = Nothing, 200, CShort(objAppKey.GetValue("CW_Note_Tile"))))
            mintNote_Date = CShort(IIf(objAppKey.GetValue("CW_Note_Date") = Nothing, 70, CShort(objAppKey.GetValue("CW_Note_Date"))))
            mintNote_Fld1 = CShort(IIf(objAppKey.GetValue("CW_Note_Fld1") = Nothing, 200, CShort(objAppKey.GetValue("CW_Note_Fld1"))))
            mintNote_Fld2 = CShort(IIf(objAppKey.GetValue("CW_Note_Fld2") = Nothing, 200, CShort(objAppKey.GetValue("CW_Note_Fld2"))))
            mintNote_Fld3 = CShort(IIf(objAppKey.GetValue("CW_Note_Fld3") = Nothing, 200, CShort(objAppKey.GetValue("CW_Note_Fld3"))))
            mintNote_Fld4 = CShort(IIf(objAppKey.GetValue("CW_Note_Fld4") = Nothing, 200, CShort(objAppKey.GetValue("CW_Note_Fld4"))))

            ' The status bar shows the full weekday, the day, the month name and the year, then
            ' the 12-hour time with AM/PM. It is only set if every earlier read succeeded.
            StatusBar1.Panels.Item(0).Text = Format(Today, "dddd, d MMMM yyyy") & "   " & Format(TimeOfDay, "h:mm tt")

        Catch ex As Exception
            modMain.HandleException(ex, True)
            Exit Sub
        Finally
            If Not objAppKey Is Nothing Then
                objAppKey.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Codes: 9 shows collapsed cards with headers, 1 shows expanded cards, and any other value
    ''' shows table view and is stored as 0. The function declares no return type and has no Return,
    ''' so callers get Nothing.
    ''' </summary>
    Public Function SetGridView(ByVal gView As Integer)
        Try
            If gView = 9 Then
                ' Toolbar buttons 10, 11 and 12 and the three menu items mirror the choice, so
                ' exactly one of each set is marked.
                Me.ToolBar.Buttons(11).Pushed = True
                Me.ToolBar.Buttons(10).Pushed = False
                Me.ToolBar.Buttons(12).Pushed = False
                Me.mnuCardHeader.Checked = True
                Me.mnuCard.Checked = False
                Me.mnuList.Checked = False
            ElseIf gView = 1 Then
                Me.ToolBar.Buttons(11).Pushed = False
                Me.ToolBar.Buttons(10).Pushed = True
                Me.ToolBar.Buttons(12).Pushed = False
                Me.mnuCardHeader.Checked = False
                Me.mnuCard.Checked = True
                Me.mnuList.Checked = False
            Else
                Me.ToolBar.Buttons(11).Pushed = False
                Me.ToolBar.Buttons(10).Pushed = False
                Me.ToolBar.Buttons(12).Pushed = True
                Me.mnuCardHeader.Checked = False
                Me.mnuCard.Checked = False
                Me.mnuList.Checked = True
            End If

            ' The grid is shared by both groups. Any group other than "AddressGroup" updates the
            ' notes fields and columns.
            If strDisplayedGroup = "AddressGroup" Then

                If gView = 9 Then
                    Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
                    Me.GridEX1.CollapseCards()
                    mblnShowCardHeadersInAddView = True
                    mintAddGridView = 9
                ElseIf gView = 1 Then
                    Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
                    Me.GridEX1.ExpandCards()
                    mblnShowCardHeadersInAddView = False
                    mintAddGridView = 1
                Else
                    Me.GridEX1.View = Janus.Windows.GridEX.View.TableView
                    mintAddGridView = 0

                    ' Stored widths are set on columns looked up by caption before the saved
                    ' layout file is loaded. A column name missing from the grid throws, and the
                    ' empty Catch ends the method silently.
                    Me.GridEX1.RootTable.Columns("Name").Width = mintAdd_Name
                    Me.GridEX1.RootTable.Columns("Address").Width = mintAdd_Add
                    Me.GridEX1.RootTable.Columns("City").Width = mintAdd_City
                    Me.GridEX1.RootTable.Columns("Post Code").Width = mintAdd_PCode
                    Me.GridEX1.RootTable.Columns("Phone Home").Width = mintAdd_Home1
                    Me.GridEX1.RootTable.Columns("Phone_Home_1").Width = mintAdd_Home2
                    Me.GridEX1.RootTable.Columns("Phone 1").Width = mintAdd_Work1
                    Me.GridEX1.RootTable.Columns("Phone 2").Width = mintAdd_Work2
                    Me.GridEX1.RootTable.Columns("Mobile").Width = mintAdd_Mobile
                    Me.GridEX1.RootTable.Columns("Fax").Width = mintAdd_Fax
                    Me.GridEX1.RootTable.Columns("Email").Width = mintAdd_Email
                    Me.GridEX1.RootTable.Columns("Web").Width = mintAdd_Web

                    ' The address table layout and the notes table layout load from separate
                    ' files.
                    LoadSavedLayout(Me.GridEX1, "GridMainCon.gxl")
                End If
            Else
                If gView = 9 Then
                    Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
                    Me.GridEX1.CollapseCards()
                    mblnShowCardHeadersInNotesView = True
                    mintNotesGridView = 9
                ElseIf gView = 1 Then
                    Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
                    Me.GridEX1.ExpandCards()
                    mblnShowCardHeadersInNotesView = False
                    mintNotesGridView = 1
                Else
                    Me.GridEX1.View = Janus.Windows.GridEX.View.TableView
                    mintNotesGridView = 0

                    Me.GridEX1.RootTable.Columns("Title").Width = mintNote_Tile
                    Me.GridEX1.RootTable.Columns("Date").Width = mintNote_Date
                    Me.GridEX1.RootTable.Columns("Field 1").Width = mintNote_Fld1
                    Me.GridEX1.RootTable.Columns("Field 2").Width = mintNote_Fld2
                    Me.GridEX1.RootTable.Columns("Field 3").Width = mintNote_Fld3
                    Me.GridEX1.RootTable.Columns("Field 4").Width = mintNote_Fld4

                    LoadSavedLayout(Me.GridEX1, "GridMainNot.gxl")
                End If
            End If
        Catch
        End Try
    End Function

    ''' <summary>
    ''' One UPDATE is issued per item, all over a single connection.
    ''' </summary>
    Private Sub SaveButtonBarItems()
        'Saves the ButtonBar items position in the IntGroupItem table
        Dim strSQL As String
        Dim objComm As OleDbCommand
        Dim ConMenuAdd As New OleDbConnection(gstrConString)

        ' Open runs outside the Try, so a connection failure reaches the caller instead of
        ' HandleException.
        ConMenuAdd.Open()

        Try
            Dim recBarItem As ButtonBarItem
            Dim recBarGroup As ButtonBarGroup
            For Each recBarGroup In ButtonBar1.Groups

                For Each recBarItem In ButtonBar1.Groups(recBarGroup.Key).Items

                    ' IDs come from the keys by position: the group key from its seventh character
                    ' on and the item key from its fifth, both converted with CLng, which throws
                    ' if the rest is not numeric. Position is 1-based, so an item at Index 0 is
                    ' stored as 1.
                    strSQL = ("UPDATE [IntGroupItem] SET [GroupID] = " & CStr(CLng(Mid(recBarGroup.Key, 7))) & ", [Position] = " & CStr(recBarItem.Index + 1) & " WHERE [IntGroupItem].[MeID] = " & CStr(CLng(Mid(recBarItem.Key, 5))))

                    objComm = New OleDbCommand(strSQL, ConMenuAdd)
                    objComm.ExecuteNonQuery()
                Next
            Next
        Catch ex As Exception
            modMain.HandleException(ex, True)
            Exit Sub
        Finally
            If Not ConMenuAdd Is Nothing Then
                ' The connection is closed and disposed only when it is still open.
                If ConMenuAdd.State = ConnectionState.Open Then
                    ConMenuAdd.Close()
                    ConMenuAdd.Dispose()
                End If
            End If
        End Try
    End Sub

#End Region
End Class
