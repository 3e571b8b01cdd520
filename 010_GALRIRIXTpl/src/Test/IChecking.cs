/*
 * Declares the two text properties of one check: which file was checked and why it failed.
 */
using System;
using System.Xml.Serialization;

namespace GALRIRIX.Tpl.Test
{
  public interface IChecking
  {
    String CheckedFile { get; set; }
    String FailDescription { get; set; }
  }
}
