' Declares numeric up-down controls as WithEvents fields of frmHome, so its handlers can attach to
' them through Handles clauses.
Option Explicit On
Partial Public Class frmHome


    Public WithEvents nudPreset As System.Windows.Forms.NumericUpDown
    Public WithEvents nudUVel2 As System.Windows.Forms.NumericUpDown
    Public WithEvents nudUVel1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' These four are private, so only frmHome's own code can read or set them.
    ''' </summary>
    Private WithEvents nudZeroOffset1 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFullOffset1 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudFullOffset2 As System.Windows.Forms.NumericUpDown
    Private WithEvents nudZeroOffset2 As System.Windows.Forms.NumericUpDown

End Class
