<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ArchiveEditorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FirstToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SecondToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThirdToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FourthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NameGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents FirstProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FirstNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SecondProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ThirdNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ThirdProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FourthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents FourthProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FifthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents FifthProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SixthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SixthProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SeventhNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SeventhProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents EighthNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents EighthProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents FourthButton As System.Windows.Forms.Button
    Friend WithEvents FifthButton As System.Windows.Forms.Button
    Friend WithEvents SixthButton As System.Windows.Forms.Button
    Friend WithEvents SeventhButton As System.Windows.Forms.Button
    Friend WithEvents EighthButton As System.Windows.Forms.Button
    Friend WithEvents NinthButton As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
