''' <summary>
''' Checks two buttons of the main form: the manual button must leave the default browser form
''' visible on the manual's address, and the coffee button's dialog must be the default
''' frm_CoffeeWare, hidden by its own close button.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub ManualOpensTheBrowserOnTheManualsAddress()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   main.btn_Manual.PerformClick()
                   Dim browser = WULF3.My.Forms.frm_WebBrowser
                   Assert.True(browser.Visible)
                   Assert.Equal("http://bravelor.example/software/manual/WULF3/00_manual_WULF3.html", browser.lbl_URI.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheCoffeeButtonOpensCoffeeWareAndItsCloseButtonClosesIt()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Dim shown As Form = Nothing
                   UI.Expect(Sub(dialog)
                                 shown = dialog
                                 CType(dialog, WULF3.frm_CoffeeWare).btn_Close.PerformClick()
                             End Sub)
                   main.btn_CoffeeWare.PerformClick()
                   ' Assert.Same ties the handled dialog to the My.Forms default instance, so
                   ' showing a newly constructed frm_CoffeeWare would fail here.
                   Assert.Same(WULF3.My.Forms.frm_CoffeeWare, shown)
                   Assert.False(shown.Visible)
               End Sub)
    End Sub

End Class
