' Declares the main window, frmMain, as a Windows Forms form that implements ITerminator, together
' with its designer-held control fields and a few private state fields. The WithEvents control
' fields let handler methods bind to their events with Handles clauses. The grid column fields
' split into two sets: one for server and port check results (status, last checked time, success,
' graph flag) and one for usage figures (total days, per-day logins, jobs and modules, with
' initial and last values).
Imports System.IO
Imports TELTANORSystem.Common.Graphics
Imports TELTANORSystem.Common
Imports TELTANORSystem.Common.Security
Imports QuoteWerks.Connections
Imports TELTANORSystem.Common.DirectoryServices
Imports TELTANORSystem.Common.Mapping
Imports TELTANORSystem.AbressoV2
Imports System.Net.Sockets
Imports TELTANORSystem.Common.Network.RemoteHosts
Imports TELTANORSystem.Common.Dialogs
Imports TELTANORSystem.GUI.Controls
Imports QSSNETDatabases.QSSNETTools
Imports QSSNETShared.Interfaces
Imports TELTANORSystem.Common.Data
Imports TELTANORSystem.Common.Reporting
Imports TELTANORSystem.Common.FileIO.Utils
Imports TELTANOROracle
Imports TELTANORSystem.Common.TELTANORUserInfo
Imports TELTANORSystem.TELTANORNetBase
Imports QSSADOX.QSSADOX
Imports TELTANORNetStatistics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this grid's events, and reassigning the field
    ''' moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TeltanorGridNET5 As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDataCutoff As System.Windows.Forms.TextBox
    Friend WithEvents tsbClearCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents CustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Server As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Port As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LastCheckedDateTime As TELTANORSystem.GUI.Controls.TELTANORDatePickerColumn
    Friend WithEvents Success As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Graph As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TotalDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoginsPerDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobsPerDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModulesPerDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InitDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InitLogin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InitJob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InitModule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastLogin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastJob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastModule As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " Private Variables "

    ''' <summary>
    ''' Declared with no bounds, so the array is Nothing until it is ReDim'd or assigned. Any code
    ''' that reads it must check for Nothing first, and class-level Dim makes it Private.
    ''' </summary>
    Dim _ArrOfCust() As Cust_Port
    ''' <summary>
    ''' Starts as False, the Boolean default, until code sets it.
    ''' </summary>
    Private _IsForcedTermination As Boolean

    'Can be moved to the class....(log file reading & customer MDI child
    Private _DataReceived As Boolean
    ''' <summary>
    ''' FileSystemInfo is the common base of FileInfo and DirectoryInfo, so this field can hold
    ''' either, and it is Nothing until assigned.
    ''' </summary>
    Dim _fileObject As FileSystemInfo
    ''' <summary>
    ''' Nothing until a row is assigned, so a read before that must check for Nothing.
    ''' </summary>
    Dim _Row As DataRow

#End Region

End Class
