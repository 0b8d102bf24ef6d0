' 003 (eStockCard) sets the captions of the shared server-picker forms' controls; the tests drive
' the migration form's buttons.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("eStockCard")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ChronosEStockCardclsMigrationToo.Tests")>
