' Builds a fresh list of controller factories each time it is enumerated. The virtual factory
' always comes first. It is followed by one Xbox 360 factory for each gamepad slot that reports
' connected at that moment, so enumerating again polls the pads again and picks up controllers
' that were plugged in or removed.
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Input

Public Class ControllerFactoryEnumerable
    Implements IEnumerable(Of IControllerFactory)

    Private Function GetEnumerator() As IEnumerator(Of IControllerFactory) Implements IEnumerable(Of IControllerFactory).GetEnumerator
        Dim factories As New List(Of IControllerFactory)
        factories.Add(New VirtualControllerFactory())

        '' Add a factory for each connected Xbox 360 controller
        If GamePad.GetState(PlayerIndex.One).IsConnected Then factories.Add(New Xbox360ControllerFactory(PlayerIndex.One))
        If GamePad.GetState(PlayerIndex.Two).IsConnected Then factories.Add(New Xbox360ControllerFactory(PlayerIndex.Two))
        If GamePad.GetState(PlayerIndex.Three).IsConnected Then factories.Add(New Xbox360ControllerFactory(PlayerIndex.Three))
        If GamePad.GetState(PlayerIndex.Four).IsConnected Then factories.Add(New Xbox360ControllerFactory(PlayerIndex.Four))

        Return factories.GetEnumerator()
    End Function

    ''' <summary>
    ''' The non-generic path defers to the typed enumerator, so both yield the same kind of
    ''' snapshot.
    ''' </summary>
    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class
