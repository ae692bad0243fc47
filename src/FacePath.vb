' Declares an attached property, Location, that tags a WPF Path with a FaceLocations value, read
' and written through the static Get/Set pair and defaulting to FC.
Imports System.Windows
Imports System.Windows.Shapes

Public Class FacePath
    Public Shared ReadOnly LocationProperty As DependencyProperty = DependencyProperty.RegisterAttached("Location", GetType(FaceLocations), GetType(FacePath), New FrameworkPropertyMetadata(FaceLocations.FC, FrameworkPropertyMetadataOptions.None))
    Public Shared Sub SetLocation(ByVal element As Path, ByVal value As FaceLocations)
        element.SetValue(LocationProperty, value)
    End Sub
    '********************************************************************************************************
    Public Shared Function GetLocation(ByVal element As Path) As FaceLocations
        ' GetValue returns Object, so this relies on VB's implicit conversion to FaceLocations;
        ' untagged paths yield FC.
        Return element.GetValue(LocationProperty)
    End Function
End Class
