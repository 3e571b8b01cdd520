/*
 * Declares delegate signatures for grid cell events; each handler receives the raising object as
 * sender and a cell-specific event-arguments object.
 */
namespace GALRIRIX.Commons.Grid
{
  public delegate void FormatCellEventHandler(object sender, DataGridFormatCellEventArgs e);
  public delegate void CellValueChangingEventHandler(object sender, DataGridCellValueChangingEventArgs e);
  public delegate void CellValueCommitEventHandler(object sender, DataGridCellValueCommitEventArgs e);
  /// <summary>
  /// Unlike its neighbours, this handler takes the general DataGridCellEventArgs type.
  /// </summary>
  public delegate void CellValueChangedEventHandler(object sender, DataGridCellEventArgs e);
  public delegate void CellEditStateEventHandler(object sender, DataGridCellEditStateEventArgs e);
}
