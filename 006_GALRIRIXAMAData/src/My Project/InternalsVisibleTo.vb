' The tests of the licence code reach its Friend classes.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("GALRIRIXAMAData.Tests")>
' The README example of 006 plays the host's part for the licence code too.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("DataExample")>
