' The tests of the licence job (D17) reach its Friend classes.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("GALRIRIXAMAData.Tests")>
' The README example of 006 plays the host's part for D17 too.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("DataExample")>
