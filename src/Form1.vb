<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Constants"
    ''' <summary>
    ''' Rounded to eleven decimals, so values computed with this constant can differ from Math.PI in
    ''' the last digits; keep one source of pi within a calculation so results stay consistent.
    ''' </summary>
    Private Const Pi As Double = 3.14159265359
#End Region

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

End Class
