/*
 * Lists every outcome a template test can have, from unjudged to out of date.
 */
namespace GALRIRIX.Tpl.Test
{
  public enum State
  {
    Undefined,
    Running,
    Errors,
    DifferentRtf,
    DifferentView,
    Ok,
    Deprecated
  }
}
