Namespace DradeTor.OnScreenKeyboard.TextBoxEx
''' <summary>
''' The text box of the touch screen forms (the "txtosk..." fields). It is an ordinary TextBox;
''' the forms use no members beyond those of TextBox.
''' </summary>
Public Class TextBoxEx
    Inherits TextBox
End Class
End Namespace
