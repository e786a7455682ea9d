' A Windows Forms user control exposed to COM under a fixed GUID that declares it implements the
' IObjectSafety interface. This partial part holds designer-managed fields for per-index picture
' boxes and buttons, two object-safety flag constants, and a close event. Because the fields are
' WithEvents, any Handles clauses in the class attach to whichever control instance a field
' currently holds. The index digits in the field names are the only link between a sensor, motion,
' video-loss indicator and alarm button of the same number.
<System.Runtime.InteropServices.ComVisible(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Runtime.InteropServices.Guid("CDF8BA05-984E-4c7c-8A11-EBB0C08FD7DE")> _
Partial Public Class ucVsdrNet
    Inherits System.Windows.Forms.UserControl
    Implements IObjectSafety

    'Windows 폼 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Alarm picture boxes are declared for selected indexes only. Being Friend, they are reachable
    ''' from any code in the same assembly, not just this class, so renaming one affects those
    ''' callers too.
    ''' </summary>
    Friend WithEvents picAlarm10 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm14 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm3 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm7 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm11 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm15 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Sixteen alarm buttons, indexes 0 through 15, are declared in stride-four order (0, 4, 8, 12,
    ''' then 1, 5, 9, 13, and so on). Declaration order has no runtime effect, so a lookup by index
    ''' must go through the name, not through field position.
    ''' </summary>
    Friend WithEvents btnAlarm0 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm4 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm8 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm12 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm1 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm5 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm9 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm13 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm2 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm6 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm10 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm14 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm3 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm7 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm11 As System.Windows.Forms.Button
    Friend WithEvents btnAlarm15 As System.Windows.Forms.Button
    ''' <summary>
    ''' Sensor, motion and video-loss picture boxes are grouped per index. Index 12 lists video-loss
    ''' before motion, and not every index has all three boxes, so code that builds field names from
    ''' an index must allow for a missing one.
    ''' </summary>
    Friend WithEvents picSensor0 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion0 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor4 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion4 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss4 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor8 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion8 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss8 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor12 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss12 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion12 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor1 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion1 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor5 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion5 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss5 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor9 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion9 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss9 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor13 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion13 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss13 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor2 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion2 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor6 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion6 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss6 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor10 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion10 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss10 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor14 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion14 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss14 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor3 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion3 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss3 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor7 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion7 As System.Windows.Forms.PictureBox
    Friend WithEvents picVloss7 As System.Windows.Forms.PictureBox
    Friend WithEvents picSensor11 As System.Windows.Forms.PictureBox
    Friend WithEvents picMotion11 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These six alarm picture boxes, 16 through 21, lie beyond the button range 0 to 15, so they
    ''' have no matching btnAlarm field.
    ''' </summary>
    Friend WithEvents picAlarm21 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm20 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm19 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm18 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm17 As System.Windows.Forms.PictureBox
    Friend WithEvents picAlarm16 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' These are bit flags for IObjectSafety option masks, so they can be combined. For example,
    ''' &amp;H1 Or &amp;H2 gives &amp;H3, which covers both the caller and data options at once.
    ''' </summary>
    Private Const INTERFACESAFE_FOR_UNTRUSTED_CALLER As Integer = &H1
    Private Const INTERFACESAFE_FOR_UNTRUSTED_DATA As Integer = &H2

    ''' <summary>
    ''' The event is typed by the _EvnCloseEventHandler delegate, so every handler must match that
    ''' delegate's signature. Only code inside this class can raise it, using RaiseEvent.
    ''' </summary>
    Public Event _EvnClose As _EvnCloseEventHandler

End Class
