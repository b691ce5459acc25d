Imports System.Threading
Imports System.IO
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class JobGpsForm
    Inherits dalreVex.Sync.UI.BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Variables"
    Public _ReturnRow As JobGpsForm.ReturnRow ' Job row data for editing job
    ''' <summary>
    ''' ReadOnly means this can only be assigned in a constructor or initializer, so the job being
    ''' edited cannot change while the form is open.
    ''' </summary>
    Public ReadOnly JobID As Guid ' Job ID of what we are editing (or Null if new job or creating job copy)
    Public IsActive As Boolean ' Form is active
    Private Msg As Utilities.JobMessage ' Current status message for this form
    Private JobRow As Model.JobDataSet.JobRow ' DataRow for current job (to hold row for use after form is closed)
    ''' <summary>
    ''' Grid column indexes, in the order of the format grid's columns (as in JobForm).
    ''' </summary>
    Private inSubmissionIndex As Integer ' Column Index of current submission grid
    Private inColumnDisplay As Integer = 0 ' Column Index of current submission grid column display
    Private inValueColumn As Integer = 1 ' Column Index of current submission grid column value
    Private inColumnNameColumn As Integer = 2 ' Column Index of current submission grid column name
    Private inLengthColumn As Integer = 4 ' Column Index of current submission grid column length
    Private inLeftJustifiedColumn As Integer = 5 ' Column Index of current submission grid column left justified
    Private inDataTypeColumn As Integer = 6 ' Column index of current submission grid column data type
    Private inColumn As Integer = 7 ' Column index of any current submission grid column
    Private inImageKeyColumn As Integer ' Column index of grid image key column
    Private inImageValueColumn As Integer = 1 ' Column index of grid image value column
    Private inImageBrowseColumn As Integer = 2 ' Column index of image file dialog browse column
    ''' <summary>
    ''' Tab indexes, in the order of TabControl1's pages.
    ''' </summary>
    Private inSettingsTab As Integer ' Settings tab
    Private inFormatTab As Integer = 1 ' Format tab
    Private inDeviceTab As Integer = 2 ' Devices tab
    Private inScheduleTab As Integer = 3 ' Schedule tab
    Private inErrorTab As Integer = 4
    Private inLogTab As Integer = 5
    Private inAdvancedTab As Integer = 6
    Private boAddingNewRow As Boolean ' Adding a new row to the grid on the format tab
    ''' <summary>
    ''' This is a value type that starts as an empty rectangle at the origin with zero size until a
    ''' drag begins.
    ''' </summary>
    Private dragBoxFromMouseDown As Rectangle ' Used to drag rows in the format grid
    ''' <summary>
    ''' This starts at 0, which is a valid row index. A drag that runs without a recorded mouse-down
    ''' would act on the first row.
    ''' </summary>
    Private rowIndexFromMouseDown As Integer ' Used to drag rows in the format grid
    ''' <summary>
    ''' This starts at 0, the first tab, before any tab change is recorded.
    ''' </summary>
    Private CurrentSelectedTab As Integer
    ''' <summary>
    ''' This stays Nothing until a grid cell enters editing, so code that reads it must allow for no
    ''' active editor.
    ''' </summary>
    Private DataTextBox As TextBox ' Current editing data textbox in grid
    Private DataIsEditing As Boolean ' Editing a data cell
    Private ImageTextBox As TextBox ' Current editing image textbox in grid
    Private ImageIsEditing As Boolean ' Editing an image cell
    ''' <summary>
    ''' These flags start False, so a new form counts as unchanged and unsaved until code sets them.
    ''' </summary>
    Private ChangedExportType As Boolean ' Changed export type
    Private ChangedStartAtIndex As Boolean
    Private DataSaved As Boolean
    ''' <summary>
    ''' No list is created here, so this is Nothing until assigned; nodes cannot be added before a
    ''' list is created.
    ''' </summary>
    Private Trees As List(Of TreeNode)
    Private Role As String
    Private IsPreviewStatement As Boolean
    ''' <summary>
    ''' This stays Nothing until a preview is built, so readers must handle the case where no
    ''' preview has run.
    ''' </summary>
    Private PreviewDataTable As DataTable

    ''' <summary>
    ''' Because these are WithEvents, assigning a new instance moves handlers bound with Handles
    ''' from the old object to the new one, and setting the field to Nothing detaches them.
    ''' </summary>
    Private WithEvents MsgSender As cSender 'Sender
    Private WithEvents MsgReceiver As cReceiver
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can update controls
    ''' directly without marshalling. Ticks are delayed while that thread is busy.
    ''' </summary>
    Private WithEvents UITimer As System.Windows.Forms.Timer
#End Region

End Class
