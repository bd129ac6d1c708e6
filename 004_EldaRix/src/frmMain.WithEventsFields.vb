' Holds the main form's long-lived child forms, timers, background workers, threads and scanner
' objects as WithEvents fields, so that handlers bound with Handles clauses to these fields are
' attached whenever a field is assigned an instance and detached when it is reassigned or set to
' Nothing.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents ConnectStatusOld As frmConnectStatusOld
    Private WithEvents ConnectStatus As frmConnectStatus

    ''' <summary>
    ''' Events of System.Timers.Timer, such as Elapsed, are raised on a thread-pool thread unless
    ''' SynchronizingObject is set, so handlers that touch controls need to marshal to the UI
    ''' thread.
    ''' </summary>
    Private WithEvents LogWatcher As Timers.Timer
    Private WithEvents LiveLog As clsLog

    Private WithEvents TermTab As RDPNew.SelrolioRDP
    Private WithEvents EnumAD As clsActiveDirectory

    Private WithEvents ScanningStatus As frmScanning
    Private WithEvents GroupPropertiesForm As frmGroupProperties
    Private WithEvents ComputerPropertiesForm As frmComputerProperties
    Private WithEvents mf As frmDeployVNC

    Private WithEvents ConnectTimer As Timers.Timer
    Private WithEvents MyfrmService As frmRemoteStart
    Private WithEvents MyMassService As frmMassRestart
    Private WithEvents MyfrmServiceStart As frmServiceStart
    Private WithEvents ImportFromVNC As frmImportWizard
    Private WithEvents ScriptEditForm As frmEditScripts

    Private WithEvents tPage As DevComponents.DotNetBar.TabItem
    Private WithEvents clsQuickScan As vncscan.clsVNCScanner
    Private WithEvents ImportAD As frmImportAD
    Private WithEvents ImportCSV As frmImportCSV
    Private WithEvents ImportTab As frmImportTSV
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a pool thread and raises ProgressChanged and
    ''' RunWorkerCompleted through the context captured when RunWorkerAsync is called.
    ''' </summary>
    Private WithEvents DomainFiller As BackgroundWorker
    Private WithEvents DomainEnum As BackgroundWorker
    Private WithEvents CleanTempTimer As Timers.Timer
    Private WithEvents CustomCommandsEditor As frmAddCommand
    Private WithEvents StatusForm As PleaseWait
    Private WithEvents StartThread As Thread

    Private WithEvents RenameComputer As frmRenameComputer
    Private WithEvents MassComments As frmComment
    Private WithEvents ScriptEditor As frmRemoteScript
    Private WithEvents MyProperties As frmOptions

    Private WithEvents bgScanner As vncscan.clsNoBackgroundScanner
    Private WithEvents Pinger As frmPing
    Private WithEvents RebootForm As frmRebootWizard

    Private WithEvents fWait As frmPleaseWait_Deploy

    Private WithEvents StartWizard As frmWizard
    Private WithEvents RefreshTimer As Timers.Timer
    Private WithEvents DNSTimer As Timers.Timer
    Private WithEvents BackupTimer As Timers.Timer
    Private WithEvents BackgroundScannerThread As Thread
End Class
