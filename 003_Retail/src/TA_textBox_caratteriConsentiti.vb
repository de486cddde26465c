''' <summary>
''' The modes that textBoxCustomPlus.BELNEZA_caratteriConsentiti takes, by name, as the designers set
''' them: T all characters, D decimals (see its Description).
''' </summary>
Public NotInheritable Class TA_textBox_caratteriConsentiti
    Public Const Tutti As Char = "T"c
    Public Const Decimale As Char = "D"c
End Class
