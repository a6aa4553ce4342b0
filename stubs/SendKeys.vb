' Stand-in for Windows Forms' SendKeys (stubs/), which the module calls unqualified (tlbGuida sends
' {F1}). Under Mono on X11 the keys reach X as keysyms taken from the virtual-key codes ({F1} arrives
' as the letter p), and they reach nothing without a window manager. Here a key in braces goes to the
' focused control of the window that holds the focus, as a key press that the window processes.
Public Class SendKeys
  Public Shared Sub Send(ByVal keys As String)
    Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.ContainsFocus)
    If frm Is Nothing Then Return
    Dim ctl As Control = frm
    While TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
      ctl = CType(ctl, ContainerControl).ActiveControl
    End While
    Dim k As Keys = CType([Enum].Parse(GetType(Keys), keys.Trim("{"c, "}"c), True), Keys)
    ctl.PreProcessMessage(Message.Create(ctl.Handle, &H100, New IntPtr(k), IntPtr.Zero))
  End Sub
End Class
