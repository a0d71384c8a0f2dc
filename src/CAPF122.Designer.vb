Partial Class CAPF122
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label58 As Label
    Friend WithEvents WingSelector As ComboBox
    Friend WithEvents Label55 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents B10 As RichTextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents B9rte As RichTextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents B915B As TextBox
    Friend WithEvents B915A As TextBox
    Friend WithEvents B915 As TextBox
    Friend WithEvents B914B As TextBox
    Friend WithEvents B914A As TextBox
    Friend WithEvents B914 As TextBox
    Friend WithEvents B913B As TextBox
    Friend WithEvents B913A As TextBox
    Friend WithEvents B913 As TextBox
    Friend WithEvents B912B As TextBox
    Friend WithEvents B912A As TextBox
    Friend WithEvents B912 As TextBox
    Friend WithEvents B911B As TextBox
    Friend WithEvents B911A As TextBox
    Friend WithEvents B911 As TextBox
    Friend WithEvents B910B As TextBox
    Friend WithEvents B910A As TextBox
    Friend WithEvents B910 As TextBox
    Friend WithEvents B909B As TextBox
    Friend WithEvents B909A As TextBox
    Friend WithEvents B909 As TextBox
    Friend WithEvents B908B As TextBox
    Friend WithEvents B908A As TextBox
    Friend WithEvents B908 As TextBox
    Friend WithEvents B907B As TextBox
    Friend WithEvents B907A As TextBox
    Friend WithEvents B907 As TextBox
    Friend WithEvents B906B As TextBox
    Friend WithEvents B906A As TextBox
    Friend WithEvents B906 As TextBox
    Friend WithEvents B905B As TextBox
    Friend WithEvents B905A As TextBox
    Friend WithEvents B905 As TextBox
End Class
