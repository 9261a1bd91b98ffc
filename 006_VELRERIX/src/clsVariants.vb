Option Strict Off
Option Explicit On

''' <summary>
''' Wraps a Visual Basic Collection of clsVariant records. Positions run from 1 to Count, and string
''' keys are matched without regard to case, so a key differing only in case is a duplicate.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsVariants_NET.clsVariants")> Public Class clsVariants
    '---------------------------------------------------------------------------------------
    ' Module    : clsVariants
    ' DateTime  : 11/09/2009 13:09
    ' Purpose   : Collection Class to control the class clsVariant objects
    '---------------------------------------------------------------------------------------

    Private Const mstr_MODULE_NAME As String = "clsVariants"

    '--- mcolVariant maintains the collection of variant objects
    Private mcolVariant As Collection

    Public ReadOnly Property CollectionObj() As Collection
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:09
        ' Purpose   : allows the users to access the collection object
        '---------------------------------------------------------------------------------------

        Get

            ' Returns the same collection this class uses internally, so callers can alter its
            ' contents without going through Add or Remove.
            CollectionObj = mcolVariant

        End Get
    End Property


    ''' <summary>
    ''' Builds a new clsVariant, stores it and hands it back for the caller to fill in.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsVariant
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : Allows the user to create a new object of class type clsVariant
        '---------------------------------------------------------------------------------------

        On Error GoTo RaiseError

        Dim objNewMember As clsVariant
        objNewMember = New clsVariant

        With objNewMember
            ' A Nothing key is treated like an empty one, so the record is stored without a key
            ' and can be found only by position.
            If Len(vstrKey) = 0 Then
                mcolVariant.Add(objNewMember)
            Else
                ' Collection.Add raises an error when this key already exists, and nothing is
                ' added in that case.
                mcolVariant.Add(objNewMember, vstrKey)
            End If

            Add = objNewMember
            objNewMember = Nothing
        End With

        Exit Function

RaiseError:
        With Err
            ' Only a Source equal to this assembly's name is replaced, so errors coming from
            ' elsewhere keep their original source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsVariants.Add"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsVariant
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : This property allows you to refer to a particular element in the
        '             collection by using the syntax Var.Item(xxx), where xxx is the index number
        '---------------------------------------------------------------------------------------

        Get

            ' The argument may be a position from 1 or a key. A missing key or a position outside
            ' 1 to Count raises an error.
            Return CType(mcolVariant.Item(vvntIndexOrKey), clsVariant)

        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : used when retrieving the number of elements in the collection.
        '             Syntax: Debug.Print x.Count
        '---------------------------------------------------------------------------------------

        Get

            Return (mcolVariant.Count)

        End Get
    End Property


    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : used when removing an element from the collection.
        '             vvntIndexOrKey contains either the Index or Key, which is why
        '             the data type is Object. Syntax: x.Remove(xyz)
        '---------------------------------------------------------------------------------------

        mcolVariant.Remove(vvntIndexOrKey)


    End Sub

    Public Sub Clear()
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : Clear the collection object
        '---------------------------------------------------------------------------------------

        '--- Loop through collection backwards and remove each item
        Dim lngCounter As Integer
        ' Deleting from the last position leaves earlier positions unchanged. Deleting upwards by
        ' position would skip items as the rest move down.
        For lngCounter = mcolVariant.Count To 1 Step -1
            mcolVariant.Remove(lngCounter)
        Next

    End Sub


    Private Sub Class_Initialize_Renamed()
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : creates the collection when this class is created
        '---------------------------------------------------------------------------------------

        mcolVariant = New Collection

    End Sub


    Public Sub New()
        MyBase.New()
        ' Creating the collection here means every other member can rely on it being present.
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        '---------------------------------------------------------------------------------------
        ' Module    : clsVariants
        ' DateTime  : 11/09/2009 13:14
        ' Purpose   : destroys the collection when this class is terminated
        '---------------------------------------------------------------------------------------

        Clear()
        mcolVariant = Nothing

    End Sub

End Class
