Partial Class frmAlchemyCalc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboIngredient2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radPoison As System.Windows.Forms.RadioButton
    Friend WithEvents chkAllIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrowse As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radPotion As System.Windows.Forms.RadioButton
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdLock1 As System.Windows.Forms.Button
    Friend WithEvents cboPotion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLock2 As System.Windows.Forms.Button
    Friend WithEvents cmdLock3 As System.Windows.Forms.Button
    Friend WithEvents cmdLock4 As System.Windows.Forms.Button
    Friend WithEvents cboPoison As System.Windows.Forms.ComboBox

End Class
