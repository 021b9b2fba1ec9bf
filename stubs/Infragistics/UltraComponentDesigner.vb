' Stand-in for the Infragistics designer base class, Infragistics.Shared.UltraComponentDesigner,
' from which component designers derive. It is the framework's ComponentDesigner: Initialize keeps
' the component, and a derived designer supplies its own ActionLists.
Imports System.ComponentModel.Design

Namespace Infragistics.Shared

    Public Class UltraComponentDesigner
        Inherits ComponentDesigner
    End Class

End Namespace
