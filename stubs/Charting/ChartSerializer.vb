' Stand-in for the .NET chart control (System.Windows.Forms.DataVisualization.Charting), written
' for MelmeNix because Mono's own assembly is not usable; not the real library.
' This file: Chart.Serializer, which saves a chart as XML and loads it back. The layout:
'   <Chart Palette BackColor BorderlineColor BackImage>
'     <ChartArea Name BackColor BorderColor BorderDashStyle BackImage>
'       <AxisX Title LineColor LabelForeColor GridLineColor/>  and the same for <AxisY/>
'       <Area3DStyle Enable3D Rotation Inclination Perspective IsRightAngleAxes IsClustered LightStyle/>
'     </ChartArea>
'     <Legend Name Title ForeColor BackColor BorderColor BorderDashStyle/>
'     <Series Name ChartType Color ChartArea Legend>
'       <Point Y AxisLabel Color IsValueShownAsLabel/>
'     </Series>
'   </Chart>
' Colours are ARGB in hex ("FF0000FF" is blue, "" none), numbers and booleans as in XML Schema,
' enumerations by name.
Imports System.Globalization
Imports System.Xml
Imports System.Xml.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartSerializer
        Private ReadOnly Owner As Chart

        Friend Sub New(owner As Chart)
            Me.Owner = owner
        End Sub

        Public Sub Save(writer As XmlWriter)
            Dim root As New XElement("Chart", Att("Palette", Owner.Palette), Att("BackColor", Owner.BackColor),
                Att("BorderlineColor", Owner.BorderlineColor), Att("BackImage", Owner.BackImage))
            For Each a In Owner.ChartAreas
                Dim s3 = a.Area3DStyle
                root.Add(New XElement("ChartArea", Att("Name", a.Name), Att("BackColor", a.BackColor),
                    Att("BorderColor", a.BorderColor), Att("BorderDashStyle", a.BorderDashStyle), Att("BackImage", a.BackImage),
                    AxisXml("AxisX", a.AxisX), AxisXml("AxisY", a.AxisY),
                    New XElement("Area3DStyle", Att("Enable3D", s3.Enable3D), Att("Rotation", s3.Rotation),
                        Att("Inclination", s3.Inclination), Att("Perspective", s3.Perspective),
                        Att("IsRightAngleAxes", s3.IsRightAngleAxes), Att("IsClustered", s3.IsClustered), Att("LightStyle", s3.LightStyle))))
            Next
            For Each l In Owner.Legends
                root.Add(New XElement("Legend", Att("Name", l.Name), Att("Title", l.Title), Att("ForeColor", l.ForeColor), Att("BackColor", l.BackColor),
                    Att("BorderColor", l.BorderColor), Att("BorderDashStyle", l.BorderDashStyle)))
            Next
            For Each s In Owner.Series
                Dim se As New XElement("Series", Att("Name", s.Name), Att("ChartType", s.ChartType), Att("Color", s.Color),
                    Att("ChartArea", s.ChartArea), Att("Legend", s.Legend))
                For Each p In s.Points
                    se.Add(New XElement("Point", Att("Y", p.YValues(0)), Att("AxisLabel", p.AxisLabel), Att("Color", p.Color),
                        Att("IsValueShownAsLabel", p.IsValueShownAsLabel)))
                Next
                root.Add(se)
            Next
            root.Save(writer)
        End Sub

        ''' <summary>Replaces the chart's series, areas, legends and settings with those in the XML.</summary>
        Public Sub Load(reader As XmlReader)
            Dim root = XElement.Load(reader)
            ' A file of another kind leaves the chart as it is.
            If root.Name <> "Chart" Then Throw New XmlException("The file holds no chart.")
            Owner.Series.Clear()
            Owner.ChartAreas.Clear()
            Owner.Legends.Clear()
            Owner.Palette = EnumOf(Of ChartColorPalette)(root, "Palette")
            Owner.BackColor = ColorOf(root, "BackColor")
            Owner.BorderlineColor = ColorOf(root, "BorderlineColor")
            Owner.BackImage = Text(root, "BackImage")
            For Each e In root.Elements("ChartArea")
                Dim a As New ChartArea With {.Name = Text(e, "Name"), .BackColor = ColorOf(e, "BackColor"),
                    .BorderColor = ColorOf(e, "BorderColor"), .BorderDashStyle = EnumOf(Of ChartDashStyle)(e, "BorderDashStyle"),
                    .BackImage = Text(e, "BackImage")}
                ReadAxis(e.Element("AxisX"), a.AxisX)
                ReadAxis(e.Element("AxisY"), a.AxisY)
                Dim x3 = e.Element("Area3DStyle"), s3 = a.Area3DStyle
                s3.Enable3D = XmlConvert.ToBoolean(Text(x3, "Enable3D"))
                s3.Rotation = XmlConvert.ToInt32(Text(x3, "Rotation"))
                s3.Inclination = XmlConvert.ToInt32(Text(x3, "Inclination"))
                s3.Perspective = XmlConvert.ToInt32(Text(x3, "Perspective"))
                s3.IsRightAngleAxes = XmlConvert.ToBoolean(Text(x3, "IsRightAngleAxes"))
                s3.IsClustered = XmlConvert.ToBoolean(Text(x3, "IsClustered"))
                s3.LightStyle = EnumOf(Of LightStyle)(x3, "LightStyle")
                Owner.ChartAreas.Add(a)
            Next
            For Each e In root.Elements("Legend")
                Owner.Legends.Add(New Legend With {.Name = Text(e, "Name"), .Title = Text(e, "Title"), .ForeColor = ColorOf(e, "ForeColor"),
                    .BackColor = ColorOf(e, "BackColor"), .BorderColor = ColorOf(e, "BorderColor"),
                    .BorderDashStyle = EnumOf(Of ChartDashStyle)(e, "BorderDashStyle")})
            Next
            For Each e In root.Elements("Series")
                Dim s As New Series With {.Name = Text(e, "Name"), .ChartType = EnumOf(Of SeriesChartType)(e, "ChartType"),
                    .Color = ColorOf(e, "Color"), .ChartArea = Text(e, "ChartArea"), .Legend = Text(e, "Legend")}
                For Each pe In e.Elements("Point")
                    s.Points.Add(New DataPoint With {.YValues = {XmlConvert.ToDouble(Text(pe, "Y"))},
                        .AxisLabel = Text(pe, "AxisLabel"), .Color = ColorOf(pe, "Color"),
                        .IsValueShownAsLabel = XmlConvert.ToBoolean(Text(pe, "IsValueShownAsLabel"))})
                Next
                Owner.Series.Add(s)
            Next
        End Sub

        Private Shared Function AxisXml(name As String, ax As Axis) As XElement
            Return New XElement(name, Att("Title", ax.Title), Att("LineColor", ax.LineColor),
                Att("LabelForeColor", ax.LabelStyle.ForeColor), Att("GridLineColor", ax.MajorGrid.LineColor))
        End Function

        Private Shared Sub ReadAxis(e As XElement, ax As Axis)
            ax.Title = Text(e, "Title")
            ax.LineColor = ColorOf(e, "LineColor")
            ax.LabelStyle.ForeColor = ColorOf(e, "LabelForeColor")
            ax.MajorGrid.LineColor = ColorOf(e, "GridLineColor")
        End Sub

        ' XAttribute writes numbers and booleans in XML Schema form and enumerations by name.
        Private Shared Function Att(name As String, value As Object) As XAttribute
            If TypeOf value Is Color Then
                Dim c = DirectCast(value, Color)
                value = If(c.IsEmpty, "", c.ToArgb().ToString("X8"))
            End If
            Return New XAttribute(name, If(value, ""))
        End Function

        Private Shared Function Text(e As XElement, name As String) As String
            Return e.Attribute(name).Value
        End Function

        Private Shared Function ColorOf(e As XElement, name As String) As Color
            Dim s = Text(e, name)
            Return If(s = "", Color.Empty, Color.FromArgb(Integer.Parse(s, NumberStyles.HexNumber)))
        End Function

        Private Shared Function EnumOf(Of T)(e As XElement, name As String) As T
            Return CType([Enum].Parse(GetType(T), Text(e, name)), T)
        End Function
    End Class

End Namespace
