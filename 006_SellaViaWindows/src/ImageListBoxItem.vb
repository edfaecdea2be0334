' Pairs any object with an image index so it can sit in a list box, and its ToString passes
' through to the wrapped object's text. ImageListBox draws the image at ImageIndex and then writes
' ToString beside it. The public constructor chains through the protected parameterless one, which
' builds the components container that Dispose later releases.
Imports System.ComponentModel

Public Class ImageListBoxItem
    Inherits System.ComponentModel.Component

#Region " Fields "

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Private _locObject As Object
    Private _ImageIndex As Integer

#End Region

#Region " Constructor "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent first. The index is stored unchecked, so -1 or an index past
    ''' the image count simply draws no image.
    ''' </summary>
    Public Sub New(ByVal obj As Object, ByVal imageIndex As Integer)
        Me.New()

        'set the locObject argument to the local object
        _locObject = obj

        'set the imageIndex argument to the ImageIndex property
        _ImageIndex = imageIndex
    End Sub

#End Region

#Region " Component "

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

#Region " Properties "

    Public Property ImageIndex() As Integer
        Get
            Return _ImageIndex
        End Get
        Set(ByVal value As Integer)
            _ImageIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The shown text comes only from the wrapped object.
    ''' </summary>
    Public Overrides Function ToString() As String
        'return the object value's ToString()
        Return _locObject.ToString()
    End Function

#End Region

End Class
