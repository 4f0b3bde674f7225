Imports System.Diagnostics.CodeAnalysis

<Assembly: SuppressMessage("Globalization", "CA1303:Do not pass literals as localized parameters", Justification:="<Ausstehend>")>
