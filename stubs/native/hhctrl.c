/* Stand-in for the Windows hhctrl.ocx export HtmlHelp. There is no help viewer here, so no help
   window opens and HtmlHelp returns NULL, its answer on failure. */
void *HtmlHelp(void *caller, const char *file, int command, long data) { return 0; }
