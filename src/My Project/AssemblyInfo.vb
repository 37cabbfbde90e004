Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: AssemblyTitle("GalaxyTrack AIM Label Printer")>
<Assembly: AssemblyDescription("Prints RFID part labels with AIM tag IDs on a Zebra printer.")>
<Assembly: AssemblyCompany("GalaxyTrack")>
<Assembly: AssemblyProduct("AIM Label Printer")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: InternalsVisibleTo("GalaxyTrack.AIM.LabelPrinter.Tests")>
