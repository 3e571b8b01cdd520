using System;

namespace GALRIRIX.Commons.Grid
{
  // The argument types the grid delegates carry; nothing in the code base reads their members yet.
  public class DataGridCellEventArgs : EventArgs { }
  public class DataGridFormatCellEventArgs : DataGridCellEventArgs { }
  public class DataGridCellValueChangingEventArgs : DataGridCellEventArgs { }
  public class DataGridCellValueCommitEventArgs : DataGridCellEventArgs { }
  public class DataGridCellEditStateEventArgs : DataGridCellEventArgs { }
}
