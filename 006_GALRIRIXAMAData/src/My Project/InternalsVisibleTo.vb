' The tests of the licence job (D17) reach its Friend classes.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("GALRIRIXAMAData.Tests")>
