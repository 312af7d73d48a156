/*
 * Implements IObservable but declares nothing beyond an empty constructor.
 */
using System;
using Common_Base.Observer.Interfaces;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_Base.Observer
{
  public class ObservableDataObject: IObservable
  {
    public ObservableDataObject()
    { }
  }
}
