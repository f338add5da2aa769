Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Input

Module modMain
    Sub Main()
        '' Collect the connected controllers
        '' (Windows does not explictly define which type of Joysticks may be connected)
        For Each itx As IControllerFactory In New ControllerFactoryEnumerable
            ' Shows each factory's description, then creates its controller; for the virtual
            ' factory this opens its window.
            MessageBox.Show(itx.Description)
            itx.CreateController()
        Next

        Dim frm As New frmSettings()
        Application.Run(frm)
        frm.Dispose() ''  After application closes, dispose the form object
    End Sub

End Module
