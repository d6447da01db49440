''' <summary>
''' The manual, a row's support page and the LiveUpdate history open here; callers navigate
''' WebBrowser1 and set lbl_URI before showing the form.
''' </summary>
Public Class frm_WebBrowser
End Class
