' Keeps a shared character value behind a property that notifies subscribers only when it really
' changes. The setter calls SetIfChanged and, when that reports a change, raises PropertyChanged
' with the name and new value to each callback added through SubscribeToPropertyChanged.
' ForceNotifyPropertyChanged raises the same event on demand, reading the current value by
' reflection.
Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Runtime.CompilerServices
Namespace GlobalVariablesNamespace
    Public Module GlobalVariables

#Region "_CHAR_160"
        Private Delegate Sub PropertyChangedHandler(propertyName As String, propertyValue As Object)
        Private Event PropertyChanged As PropertyChangedHandler

        Private _CHAR_160 As String = ChrW(160)

        Public Property CHAR_160 As String
            Get
                Return _CHAR_160
            End Get
            Set
                If SetIfChanged(Value, _CHAR_160) Then
                    RaiseEvent PropertyChanged("CHAR_160", Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' field is the stored value. It takes value, and True is returned, only when the two
        ''' differ. Nothing counts as equal to Nothing.
        ''' </summary>
        Friend Function SetIfChanged(Of T)(value As T, ByRef field As T) As Boolean
            If value Is Nothing And field Is Nothing Then
                Return False
            ElseIf value Is Nothing And field IsNot Nothing Then
                field = value
                Return True
            ElseIf Not value.Equals(field) Then
                field = value
                Return True
            End If
            Return False
        End Function


        Friend Sub SubscribeToPropertyChanged(callback As Action(Of String, Object))
            ' Each call adds one more handler, so registering the same callback twice runs it
            ' twice per change.
            AddHandler PropertyChanged, Sub(name As String, value As Object)
                                            callback(name, value)
                                        End Sub
        End Sub

        Friend Sub ForceNotifyPropertyChanged(propertyName As String)
            Dim propertyInfo = GetType(GlobalVariables).GetProperty(propertyName, BindingFlags.Static Or BindingFlags.Public)

            ' An unknown or non-public name finds no property, so no event is raised and no error
            ' occurs.
            If propertyInfo IsNot Nothing Then
                RaiseEvent PropertyChanged(propertyName, propertyInfo.GetValue(Nothing))
            End If
        End Sub

#End Region

    End Module


End Namespace
