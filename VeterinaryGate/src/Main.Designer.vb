<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClinic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppointments = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPatFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMedical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrescription = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInvoice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTreatment = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFollowUp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPhoto = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLists = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGroups = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsurance = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReferral = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenetic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDoctorStuff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProducts = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuClinic, Me.mnuLists})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackup, Me.mnuUpdates, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuBackup.Name = "mnuBackup"
        Me.mnuBackup.Text = "&Backup"
        Me.mnuUpdates.Name = "mnuUpdates"
        Me.mnuUpdates.Text = "&Updates"
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuClinic
        '
        Me.mnuClinic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppointments, Me.mnuAppInfo, Me.mnuPatFile, Me.mnuMedical, Me.mnuPrescription, Me.mnuInvoice, Me.mnuTreatment, Me.mnuFollowUp, Me.mnuPhoto})
        Me.mnuClinic.Name = "mnuClinic"
        Me.mnuClinic.Text = "&Clinic"
        Me.mnuAppointments.Name = "mnuAppointments"
        Me.mnuAppointments.Text = "&Appointments"
        Me.mnuAppInfo.Name = "mnuAppInfo"
        Me.mnuAppInfo.Text = "Appointment &Details"
        Me.mnuPatFile.Name = "mnuPatFile"
        Me.mnuPatFile.Text = "&Owners and Pets"
        Me.mnuMedical.Name = "mnuMedical"
        Me.mnuMedical.Text = "&Medical Visits"
        Me.mnuPrescription.Name = "mnuPrescription"
        Me.mnuPrescription.Text = "&Prescriptions"
        Me.mnuInvoice.Name = "mnuInvoice"
        Me.mnuInvoice.Text = "&Invoices"
        Me.mnuTreatment.Name = "mnuTreatment"
        Me.mnuTreatment.Text = "C&harges"
        Me.mnuFollowUp.Name = "mnuFollowUp"
        Me.mnuFollowUp.Text = "&Follow-up Calls"
        Me.mnuPhoto.Name = "mnuPhoto"
        Me.mnuPhoto.Text = "Pet P&hotos"
        '
        'mnuLists
        '
        Me.mnuLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGroups, Me.mnuInsurance, Me.mnuReferral, Me.mnuGenetic, Me.mnuDoctorStuff, Me.mnuProducts})
        Me.mnuLists.Name = "mnuLists"
        Me.mnuLists.Text = "&Lists"
        Me.mnuGroups.Name = "mnuGroups"
        Me.mnuGroups.Text = "Pet &Groups"
        Me.mnuInsurance.Name = "mnuInsurance"
        Me.mnuInsurance.Text = "&Insurance Companies"
        Me.mnuReferral.Name = "mnuReferral"
        Me.mnuReferral.Text = "&Referrals"
        Me.mnuGenetic.Name = "mnuGenetic"
        Me.mnuGenetic.Text = "&Breeds"
        Me.mnuDoctorStuff.Name = "mnuDoctorStuff"
        Me.mnuDoctorStuff.Text = "&Doctors and Staff"
        Me.mnuProducts.Name = "mnuProducts"
        Me.mnuProducts.Text = "&Products"
        '
        'Main
        '
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClinic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppointments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPatFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMedical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTreatment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFollowUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsurance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReferral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGenetic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoctorStuff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProducts As System.Windows.Forms.ToolStripMenuItem
End Class
