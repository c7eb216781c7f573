Option Strict Off
Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' Prints or previews notebook notes or contacts as a summary or detailed report. The scope is
''' either the entry selected in the main grid or the group selected on the button bar.
''' FormMainInstance must be set before Preview or Print is clicked, because both routines read the
''' main form's grid and button bar.
''' </summary>
Public Class frmPrintNew
    Dim strShowWhat As String
    Dim blnPrintPreview As Boolean
    Dim mstrShowOrPrint As String
    Dim mstrSQLString As String
    Private frmMainForm As frmMainNew

    Public Sub New()
        InitializeComponent()
    End Sub

    Public WriteOnly Property FormMainInstance() As frmMainNew
        Set(ByVal Value As frmMainNew)
            ' *****************************************************************************
            ' Routine      : FormMainInstance
            ' Descrption   : This property was created to provides relationship between
            '                the main form and this form.
            '                This property is an indirect solution to VB6 objects limitation
            '                1- a form object doesn't have a Me (hwnd) property
            ' Parameters   : One
            '                1- The value passed in this property is the main form instance
            '                   which was used as a wrkaround for this limitation. ( In VB6 ,
            '                   form.hwnd can be sent as a pamaraeter)
            'Returns      :
            '*****************************************************************************

            frmMainForm = Value
        End Set
    End Property

    Public Property ShowWhat() As String
        Get
            ShowWhat = strShowWhat
        End Get
        Set(ByVal Value As String)
            strShowWhat = Value
        End Set
    End Property

    Public Property PrintPreview() As Boolean
        Get

            'Do nothing on the Get side
        End Get
        Set(ByVal Value As Boolean)

            blnPrintPreview = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the notes case changes the option captions; contacts keep the captions set at design
    ''' time.
    ''' </summary>
    Private Sub frmPrintNew_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' *****************************************************************************
        ' Routine      : frmPrintNew_Load
        ' Descrption   : This routine initializes the form and specifies theappropriate
        '                caption for the button caption all notebooks or all contacts
        ' Parameters   : N.A
        ' Returns      : N.A
        '*****************************************************************************

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Make sure all the notebooks printing options available
        If UCase(ShowWhat) = "NOTES" Then
            optPrint_1.Text = "&Current Notebook"
            optPrint_2.Text = "&All Notebooks"
        End If
    End Sub

    Private Sub frmPrintNew_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' *****************************************************************************
        ' Routine      : frmPrintNew_KeyUp
        ' Descrption   : This routine interacts with the KeyUp event and closes the
        '                form when users press escape
        ' Parameters   : KeyPress event arguments. Specifically, we are intersted in the
        '                number of immediate keys pressed
        ' Returns      : N.A
        '*****************************************************************************

        Dim KeyCode As Short = eventArgs.KeyCode
        ' * TEST IF PRINT PREVIEW IS CANCELLED
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Close()
        End If

    End Sub


    ' *****************************************************************************
    ' Routine      : cmdPreview_Click
    ' Descrption   : This routine Executes the verification of data and displays
    '                a print preview window
    ' Parameters   : Empty, Click event arguments
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub cmdPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPreview.Click
        ' Set the mode before dispatching, because PrintNotes and PrintAddress choose between
        ' printing and previewing by this value. The buttons are disabled so a second click cannot
        ' start another run while the report is built.
        mstrShowOrPrint = "PREVIEW"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        cmdPrint.Enabled = False
        cmdPreview.Enabled = False

        ' UCase makes the check case-insensitive, so "notes" and "Notes" both print notes. Any
        ' other value prints contacts.
        If UCase(strShowWhat) = "NOTES" Then
            PrintNotes()
        Else
            PrintAddress()
        End If
    End Sub

    ' *****************************************************************************
    ' Routine      : cmdPrint_Click
    ' Descrption   : This routine Executes the verification of data and invokes the
    '                printing object.
    ' Parameters   : Empty, Click event arguments
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        cmdPrint.Enabled = False
        cmdPreview.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        mstrShowOrPrint = "PRINT"

        If UCase(ShowWhat) = "NOTES" Then
            PrintNotes()
        Else
            PrintAddress()
        End If
    End Sub


    ' *****************************************************************************
    ' Routine      : btnHelp_Click
    ' Descrption   : This routine displays the appropriate HTML help file
    ' Parameters   : N.A
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
        If UCase(ShowWhat) = "NOTES" Then
            System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Printing notes")
        Else
            System.Windows.Forms.Help.ShowHelp(Me, gstrPath & HelpProvider1.HelpNamespace, System.Windows.Forms.HelpNavigator.KeywordIndex, "Printing contacts")
        End If
    End Sub

    ' *****************************************************************************
    ' Routine      : PrintNotes
    ' Descrption   : This routine performs the actual printing of notes or invokes
    '                the print preview tool.
    ' Parameters   : N.A
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub PrintNotes()
        Dim blnPrinted As Boolean = True 'If there is no error during printing
        Dim adoList As OleDbDataAdapter
        Dim ds As New DataSet()
        Dim ppv As frmPrntViewer
        Dim crReport As crNotes
        Dim crReportDet As crNotesDet
        Dim mstrSQLString As String

        Try

            ' Option 0 prints the entry selected in the grid, looked up by its MeID. Option 1
            ' prints every entry in the group selected on the button bar.
            If optPrint_0.Checked = True Then
                mstrSQLString = "SELECT * " & _
                           "FROM [References] WHERE [References].[MeID] = ?" & _
                           " ORDER BY [References].[Title] ASC"
            ElseIf optPrint_1.Checked = True Then
                ' Mid(..., 5) drops the first four characters of the button key; a key "abcd12"
                ' gives group 12. CInt throws if the rest is not numeric, and that error reaches
                ' the Catch below. The value is concatenated as an integer, so only digits reach
                ' the SQL text.
                mstrSQLString = "SELECT * " & _
                           "FROM [References] WHERE [References].[IntGroupID] = " & _
                           CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5)) & " ORDER BY [References].[Title] ASC"
            ElseIf optPrint_2.Checked = True Then
                ' Option 2 prints every note of every notebook.
                mstrSQLString = "SELECT * " & _
                           "FROM [References] ORDER BY [References].[Title] ASC"
            End If

            adoList = New OleDbDataAdapter(mstrSQLString, gstrConString)
            If optPrint_0.Checked = True Then
                ' OLE DB binds "?" placeholders by position, not by name. The parameter is added
                ' only when the query text contains one.
                adoList.SelectCommand.Parameters.AddWithValue("@MeID", frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            End If
            ' The table names passed to Fill are the names the report's tables are matched against
            ' by SetDataSource, so they must stay as they are.
            adoList.Fill(ds, "References")

            ' Open IntGroupItem table
            mstrSQLString = "SELECT * " & _
                            "FROM [IntGroupItem] " & _
                            "WHERE [IntGroupItem].[MeID] = " & _
                            CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5))

           
            adoList = New OleDbDataAdapter(mstrSQLString, gstrConString)
            adoList.Fill(ds, "IntGroupItem")


            '   ---------------------------------------------
            '   Load the print preview form
            '   ---------------------------------------------
            ppv = New frmPrntViewer
            ppv.FormMainInstance = Me.frmMainForm

            ' 1. Populate and assign the report
            If chkDetail.Checked Then
                crReportDet = New crNotesDet
                crReportDet.SetDataSource(ds)
                ' The report title and the viewer caption both come from the selected group's
                ' button text.
                crReportDet.SummaryInfo.ReportTitle = frmMainForm.ButtonBar1.SelectedItem.Text

                ppv.crvPrintViewer.ReportSource = crReportDet
                ppv.Text = "Print Preview - " & frmMainForm.ButtonBar1.SelectedItem.Text & " (Detailed)"
            Else
                crReport = New crNotes
                crReport.SetDataSource(ds)
                crReport.SummaryInfo.ReportTitle = frmMainForm.ButtonBar1.SelectedItem.Text

                ppv.crvPrintViewer.ReportSource = crReport
                ppv.Text = "Print Preview - " & frmMainForm.ButtonBar1.SelectedItem.Text
            End If


            'Begin Printing??
            If mstrShowOrPrint = "PRINT" Then
                If chkDetail.Checked Then
                    ' One copy, collated; start and end page 0 print all pages.
                    crReportDet.PrintToPrinter(1, True, 0, 0)
                Else
                    crReport.PrintToPrinter(1, True, 0, 0)
                End If

                ' Exit Sub still runs the Finally block, so the data set, adapter and report are
                ' disposed after printing.
                Close() ' Close this form
                Exit Sub
            Else
                'close the current form
                Close()

                ' ShowDialog blocks until the viewer is closed. The report is therefore disposed
                ' in Finally only after the viewer no longer displays it.
                ppv.ShowDialog()
                ppv.Dispose()
                Exit Sub
            End If


        Catch excep As Exception
            HandleException(excep, True)
        Finally
            ' Any of these may still be Nothing if an error occurred early, and only one of the
            ' two reports is ever created per run.
            If Not IsNothing(ds) Then
                ds.Dispose()
            End If
            If Not IsNothing(adoList) Then
                adoList.Dispose()
            End If
            If Not IsNothing(crReportDet) Then
                crReportDet.Dispose()
            End If
            If Not IsNothing(crReport) Then
                crReport.Dispose()
            End If
        End Try

    End Sub

    ' *****************************************************************************
    ' Routine      : PrintAddress
    ' Descrption   : This routine performs the actual printing of Contacts or invokes
    '                the print preview window.
    ' Parameters   : N.A
    ' Returns      : N.A
    '*****************************************************************************
    Private Sub PrintAddress()
        Dim blnPrinted As Boolean = True 'If there is no error during printing
        Dim adoList As OleDbDataAdapter
        Dim ds As New DataSet()
        Dim ppv As frmPrntViewer
        Dim crReportContacts As crContacts
        Dim crReportContactsDet As crContactsDet
        Dim mstrSQLString As String


        Try
            '   ---------------------------------------------
            '   To start printing, please open the DB recordset
            '   ---------------------------------------------

            If optPrint_0.Checked = True Then
                mstrSQLString = "SELECT * " & _
                           "FROM [Addresses] WHERE [Addresses].[MeID] = ?" & _
                           " ORDER BY [Addresses].[Name] ASC"
            ElseIf optPrint_1.Checked = True Then
                ' Mid(..., 5) drops the first four characters of the button key; a key "abcd7"
                ' gives group 7. A non-numeric remainder makes CInt throw into the Catch below.
                mstrSQLString = "SELECT * " & _
                           "FROM [Addresses] WHERE [Addresses].[IntGroupID] = " & _
                           CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5)) & " ORDER BY [Addresses].[Name] ASC"
            ElseIf optPrint_2.Checked = True Then
                ' Option 2 prints every contact of every address book.
                mstrSQLString = "SELECT * " & _
                           "FROM [Addresses] ORDER BY [Addresses].[Name] ASC"
            End If

            adoList = New OleDbDataAdapter(mstrSQLString, gstrConString)
            If optPrint_0.Checked = True Then
                ' OLE DB binds "?" by position; the name given here is not used for matching.
                adoList.SelectCommand.Parameters.AddWithValue("@MeID", frmMainForm.GridEX1.GetValue(frmMainForm.GridEX1.RootTable.Columns("MeID")))
            End If
            ' The table name "Addresses" must match the report's table for SetDataSource to bind
            ' it.
            adoList.Fill(ds, "Addresses")

            ' Open IntGroupItem table
            mstrSQLString = "SELECT * " & _
                              "FROM [IntGroupItem] " & _
                              "WHERE [IntGroupItem].[MeID] = " & _
                              CInt(Mid(frmMainForm.ButtonBar1.SelectedItem.Key, 5))

            adoList = New OleDbDataAdapter(mstrSQLString, gstrConString)
            adoList.Fill(ds, "IntGroupItem")


            'Open the form
            ppv = New frmPrntViewer
            ppv.FormMainInstance = Me.frmMainForm

            ' Populate and create the report
            If chkDetail.Checked Then
                'Create the report
                crReportContactsDet = New crContactsDet
                crReportContactsDet.SetDataSource(ds)
                crReportContactsDet.SummaryInfo.ReportTitle = frmMainForm.ButtonBar1.SelectedItem.Text

                ppv.crvPrintViewer.ReportSource = crReportContactsDet
                ppv.Text = "Print Preview - " & frmMainForm.ButtonBar1.SelectedItem.Text & " (Detailed)"
            Else
                'Create the report
                crReportContacts = New crContacts
                crReportContacts.SetDataSource(ds)
                crReportContacts.SummaryInfo.ReportTitle = frmMainForm.ButtonBar1.SelectedItem.Text

                ppv.crvPrintViewer.ReportSource = crReportContacts
                ppv.Text = "Print Preview - " & frmMainForm.ButtonBar1.SelectedItem.Text
            End If


            'Begin Printing??
            If mstrShowOrPrint = "PRINT" Then
                If chkDetail.Checked Then
                    crReportContactsDet.PrintToPrinter(1, True, 0, 0)
                Else
                    crReportContacts.PrintToPrinter(1, True, 0, 0)
                End If

                Close() ' Close this form

                Exit Sub
            Else
                'close the current form
                Close()

                ' The report must outlive the viewer, which is why disposal waits for Finally
                ' after ShowDialog returns.
                ppv.ShowDialog()
                ppv.Dispose()
                Exit Sub
            End If


        Catch excep As Exception
            HandleException(excep, True)
        Finally
            If Not IsNothing(ds) Then
                ds.Dispose()
            End If
            If Not IsNothing(adoList) Then
                adoList.Dispose()
            End If
            If Not IsNothing(crReportContactsDet) Then
                crReportContactsDet.Dispose()
            End If
            If Not IsNothing(crReportContacts) Then
                crReportContacts.Dispose()
            End If
        End Try

    End Sub
End Class
