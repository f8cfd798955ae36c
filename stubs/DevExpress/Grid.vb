' Stand-in for DevExpress WinForms (DevExpress.XtraGrid grid view columns, and the XtraSplashScreen namespace), written for this project.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Private FFieldName As String = String.Empty
        Private FCaption As String = String.Empty

        Public Property FieldName As String
            Get
                Return Me.FFieldName
            End Get
            Set(ByVal value As String)
                Me.FFieldName = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Me.FCaption
            End Get
            Set(ByVal value As String)
                Me.FCaption = value
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits NotifyingCollection(Of GridColumn)

        ''' <summary>The column bound to fieldName, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                For Each column As GridColumn In Me
                    If String.Equals(column.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return column
                Next
                Return Nothing
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    ''' <summary>Only the column list: the project uses the type to set column captions by name.</summary>
    Public Class GridView
        Inherits Component

        Private ReadOnly FColumns As New GridColumnCollection

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return Me.FColumns
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Present so that the project's Imports of this namespace resolves; nothing in src calls it.</summary>
    Public NotInheritable Class SplashScreenManager
        Private Sub New()
        End Sub
    End Class

End Namespace
