' Returns the form's entry controls to a blank state by writing an empty string into each listed
' control's Text and unchecking F41 and F42, while any control not listed keeps its previous
' value.
Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The assignments are independent, so their order does not change the result; Windows Forms
    ''' raises TextChanged or CheckedChanged only for controls whose value actually changes.
    ''' </summary>
    Sub clear122()
        B1.Text = ""
        B2.Text = ""
        B3.Text = ""
        B4.Text = ""
        B5.Text = ""
        B6.Text = ""
        B7.Text = ""
        B8.Text = ""
        B10.Text = ""
        B9rte.Text = ""
        ' B901 through B915 form fifteen triples, each a base control plus A and B variants, all
        ' blanked the same way.
        B901.Text = ""
        B901A.Text = ""
        B901B.Text = ""
        B902.Text = ""
        B902A.Text = ""
        B902B.Text = ""
        B903.Text = ""
        B903A.Text = ""
        B903B.Text = ""
        B904.Text = ""
        B904A.Text = ""
        B904B.Text = ""
        B905.Text = ""
        B905A.Text = ""
        B905B.Text = ""
        B906.Text = ""
        B906A.Text = ""
        B906B.Text = ""
        B907.Text = ""
        B907A.Text = ""
        B907B.Text = ""
        B908.Text = ""
        B908A.Text = ""
        B908B.Text = ""
        B909.Text = ""
        B909A.Text = ""
        B909B.Text = ""
        B910.Text = ""
        B910A.Text = ""
        B910B.Text = ""
        B911.Text = ""
        B911A.Text = ""
        B911B.Text = ""
        B912.Text = ""
        B912A.Text = ""
        B912B.Text = ""
        B913.Text = ""
        B913A.Text = ""
        B913B.Text = ""
        B914.Text = ""
        B914A.Text = ""
        B914B.Text = ""
        B915.Text = ""
        B915A.Text = ""
        B915B.Text = ""
        C1A.Text = ""
        C1B.Text = ""
        C2.Text = ""
        C3.Text = ""
        D1.Text = ""
        D2.Text = ""
        D2N.Text = ""
        D2W.Text = ""
        D3.Text = ""
        D3B.Text = ""
        D3D.Text = ""
        D4.Text = ""
        D4A.Text = ""
        D5A.Text = ""
        D5B.Text = ""
        D5C.Text = ""
        D5D.Text = ""
        E1.Text = ""
        E2.Text = ""
        E3.Text = ""
        E3N.Text = ""
        E3W.Text = ""
        E4.Text = ""
        E5.Text = ""
        E6A.Text = ""
        E6B.Text = ""
        E6C.Text = ""
        F1.Text = ""
        F2.Text = ""
        F3.Text = ""
        F4A.Text = ""
        ' F41 and F42 are reset through Checked rather than Text, so their captions stay as they
        ' are.
        F41.Checked = False
        F42.Checked = False
        G1.Text = ""

    End Sub

End Class
