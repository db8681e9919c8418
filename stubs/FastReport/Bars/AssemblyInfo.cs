// Stand-in for FastReport.Bars.dll (part of the FastReport report designer's user interface, not rebuilt): an empty assembly of that name.
[assembly: System.Reflection.AssemblyDescription("Empty stand-in for FastReport.Bars.dll")]
