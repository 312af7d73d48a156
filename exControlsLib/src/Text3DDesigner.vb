' Design-time behaviour for a control: the control stays enabled on the design surface, while the
' user's Enabled setting is kept as a designer shadow property. Initialize copies the real value
' before forcing it on, and PreFilterProperties routes the property grid to the shadow.
Imports System.Collections
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class Text3DDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner

    Public Overrides Sub Initialize(ByVal component As IComponent)
        MyBase.Initialize(component)

        ' force Enabled = True in designer
        Enabled = Control.Enabled
        Control.Enabled = True
    End Sub

    ' Shadowed Enabled value kept by the designer.
    Public Property Enabled() As Boolean
        Get
            Return CBool(ShadowProperties("Enabled"))
        End Get
        Set(ByVal value As Boolean)
            ShadowProperties("Enabled") = value
        End Set
    End Property

    ' display Enabled as CheckBox in property browser
    Protected Overrides Sub PreFilterProperties(ByVal properties As IDictionary)
        MyBase.PreFilterProperties(properties)

        ' The new descriptor is bound to this designer type, so the property grid reads and writes
        ' the shadowed Enabled above instead of the live control.
        properties("Enabled") = TypeDescriptor.CreateProperty( _
          Me.GetType(), DirectCast(properties("Enabled"), PropertyDescriptor), _
          New TypeConverterAttribute(GetType(CheckBox)))
    End Sub
End Class
