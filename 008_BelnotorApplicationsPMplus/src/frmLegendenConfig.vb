' Constructing this class only runs InitializeComponent; it adds no other setup.
Option Explicit On
Public Class frmLegendenConfig

    Public Sub New()
        InitializeComponent()

    End Sub

End Class
