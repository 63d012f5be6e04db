Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculaterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotepadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsslLoginName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MastersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClinicDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrearmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoctorsStuffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsurancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsurancesPriceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpencesCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiseaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferralToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessRightsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientMedicalRecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppontementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyAppointmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvocesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoicesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpensesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReminderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PatientPrescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Reminder As System.Windows.Forms.Timer
    Friend WithEvents FollowUpCallsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
