/*
 * Observer callback receiving the observed object and untyped change information together.
 */
using System;

namespace Common_Base.Observer.Interfaces {
    public interface IObserver {
        void update(Object theObserved, Object changeInfo);
    }
}
