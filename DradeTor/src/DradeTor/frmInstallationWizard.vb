Imports System.ComponentModel

Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Col_InstallWizardUnregDeviceType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardUnregDeviceRegistered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblInstallWizardFoundDevicesTitle As System.Windows.Forms.Label
    Friend WithEvents tabStep2 As System.Windows.Forms.TabPage
    Friend WithEvents picboxGwaysListLoading As System.Windows.Forms.PictureBox
    Friend WithEvents lblGwaysListWarning As System.Windows.Forms.Label
    Friend WithEvents btnStep2Cancel As System.Windows.Forms.Button
    Friend WithEvents btnStep2Continue As System.Windows.Forms.Button
    Friend WithEvents dgvInstallWizardGwaysList As System.Windows.Forms.DataGridView
    Friend WithEvents lblGwaysListTitle As System.Windows.Forms.Label
    Friend WithEvents tabStep1 As System.Windows.Forms.TabPage
    Friend WithEvents btnStep1Cancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNewNetwork As System.Windows.Forms.Button
    Friend WithEvents btnModifyExistingNetwork As System.Windows.Forms.Button
    Friend WithEvents tbcInstallWizard As CustomTabControl
    Friend WithEvents Col_InstallWizardGwayName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwayUID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwaySID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwayNID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwayRFChannel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwayConnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_InstallWizardGwayIPorSerial As System.Windows.Forms.DataGridViewTextBoxColumn





    ' this BackgroundWorker is necessary so as to execute the Change-Net-Config Task in a backgrounded thread
    Dim NetConfigUpdateWorker As BackgroundWorker


    ' declare variables to hold the values of the new config to upload to all the GWay/(Devices)
    Private NewConfigUpdateGW As Gateway
    ''' <summary>
    ''' Unsigned, so the channel and SID can never hold a negative value. With VB's default integer
    ''' checks, converting a negative number into either throws OverflowException.
    ''' </summary>
    Private NewConfigUpdateChannel As UInteger
    Private NewConfigUpdateSID As UInteger
    ''' <summary>
    ''' Created at declaration, so each form instance starts with its own empty list and UIDs can be
    ''' added without a Nothing check. A List does not reject duplicate UIDs.
    ''' </summary>
    Private Devices_Uid As List(Of UInteger) = New List(Of UInteger)()



    ' titles for the 2nd step of the Wizard's execution process (will be modified according to Registered or Unregistered GW of each class instance)
    Dim step2TitleReg As String
    Dim step2TitleUnReg As String


    ' titles and status messages of the 6th step (final) of the Wizard (depends on the success of the task and on whether the GWay will be permanently registered or not)
    Dim step6TitleFailed, step6TitleSuccess, step6FailedSumTitle As String

    ''' <summary>
    ''' Starts as False, so any close path that does not set it reads as not closed normally.
    ''' </summary>
    Dim closedNormally As Boolean


    ''' <summary>
    ''' InitializeComponent must run first because every WithEvents control field is Nothing until
    ''' it creates and wires them, so code placed before it would fail on those fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even when disposing the component container throws,
        ' so the form's own handle and resources are still released.
        Try
            ' components stays Nothing when the designer adds no components to it. When disposing
            ' is False the call comes from the finalizer, where other managed objects must not be
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
