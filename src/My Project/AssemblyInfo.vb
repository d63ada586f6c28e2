'Die Tests (Calleza.Tests) greifen auf Friend-Module wie modul_einstellungen zu.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Calleza.Tests")>
