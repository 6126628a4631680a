Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("AldenorDalvirix.Tests")>
