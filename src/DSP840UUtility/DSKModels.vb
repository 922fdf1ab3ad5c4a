''' <summary>
''' The model classes that frmMain_Load picks by g_dsp, in the order of the enum DSK. Each keeps
''' every behaviour of DSPModel.
''' </summary>
Public Class DISK5161
    Inherits DSPModel

    ''' <summary>
    ''' Forwards both arguments unchanged to DSPModel and adds no behaviour of its own. frmMain_Load
    ''' passes Me here, and since Me cannot be reassigned, VB hands this ByRef parameter a temporary
    ''' copy of the reference.
    ''' </summary>
    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

''' <summary>
''' frmMain_Load builds this class when g_dsp is 1. DISK5161 is the class for 0.
''' </summary>
Public Class DISK5193
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

''' <summary>
''' Picked when g_dsp is 2, with DISK5184 for 3 and DISK5201 for 4.
''' </summary>
Public Class DISK5176
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

Public Class DISK5184
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

Public Class DISK5201
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

''' <summary>
''' Picked when g_dsp is 5, with DISK5165_1 for 6 and DISK5255 for 7.
''' </summary>
Public Class DISK5165
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

Public Class DISK5165_1
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

Public Class DISK5255
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

''' <summary>
''' Picked when g_dsp is 8, with DISK5203 for 9. Any other value assigns none of these classes.
''' </summary>
Public Class DISK5188
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class

Public Class DISK5203
    Inherits DSPModel

    Public Sub New(ByRef frmMain As frmMain, ByVal Title As String)
        MyBase.New(frmMain, Title)
    End Sub
End Class
