' The tests set what a licensed start would set (basMain.ActiveLicense).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PMplus.Tests")>
