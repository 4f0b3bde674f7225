/*
 * Provides a process-wide publish/subscribe hub. Callers register Action<TArgs> handlers,
 * optionally with a predicate, keyed by the args class. Execute<TArgs> hands an args object to
 * every handler registered for that class or any of its base classes, provided the handler's
 * predicate accepts it. Handlers are wrapped in EventListener<TArgs> and kept in per-type lists
 * inside a ConcurrentDictionary, and list edits and dispatch snapshots share one static lock.
 * Register, Unregister and Clear<TArgs> throw SynchronizationLockException when a dictionary
 * insert or removal fails, while the Try variants return false instead. Removing the last handler
 * of a type drops that type's entry, and Instance gives a lazily built shared object.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.GlobalDelegate
{
    public class GlobalDelegate
        {
            /// <summary>
            /// Lazy&lt;T&gt; in its default thread-safe mode builds the shared instance once, even
            /// when several threads read Instance for the first time at the same moment.
            /// </summary>
            private static readonly Lazy<GlobalDelegate> Singleton = new(() => new GlobalDelegate());
            /// <summary>
            /// A single static lock serves all instances, subclasses included; it guards list edits
            /// and the snapshot taken for dispatch, so the two never overlap.
            /// </summary>
            private static readonly Object Lock = new();

            public static GlobalDelegate Instance => Singleton.Value;

            /// <summary>
            /// The check outside the lock is a fast exit; it is repeated inside the lock because
            /// another thread may add the same listener between the two checks.
            /// </summary>
            protected static void AddToListenerList(ICollection<EventListener> listenerList, EventListener listener)
            {
                listener.Check4ArgumentNull();
                listenerList.Check4ArgumentNull();

                if (listenerList.Contains(listener)) return;

                lock (Lock)
                {
                    if (!listenerList.Contains(listener)) listenerList.Add(listener);
                }
            }

            /// <summary>
            /// Keys are the exact TArgs given at registration, not the runtime type of any args
            /// object. Each list holds only that type's wrappers and is edited only under Lock.
            /// </summary>
            private readonly ConcurrentDictionary<Type, List<EventListener>> _registeredListeners;

            protected GlobalDelegate()
            {
                this._registeredListeners = new ConcurrentDictionary<Type, List<EventListener>>();
            }

            /// <summary>
            /// Registriert einen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            public virtual void Register<TArgs>(Action<TArgs> listener)
                where TArgs : GlobalDelegateArgs =>
                this.Register(listener, _ => true);

            /// <summary>
            /// Registriert einen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse, eingeschränkt durch
            /// die angegebene Prädikat-Funktion.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            /// <exception cref="SynchronizationLockException"></exception>
            public virtual void Register<TArgs>(Action<TArgs> listener, Func<TArgs, bool> canExecuteListener)
                where TArgs : GlobalDelegateArgs
            {
                listener.Check4ArgumentNull();
                canExecuteListener.Check4ArgumentNull();
                // Passing true makes a failed dictionary insert raise
                // SynchronizationLockException; TryRegister passes false and gets false back
                // instead.
                this.InnerAdd(listener, canExecuteListener, true);
            }

            /// <summary>
            /// Registriert einen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            public virtual bool TryRegister<TArgs>(Action<TArgs> listener)
                where TArgs : GlobalDelegateArgs =>
                this.TryRegister(listener, _ => true);

            /// <summary>
            /// Registriert einen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse, eingeschränkt durch
            /// die angegebene Prädikat-Funktion.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            public virtual bool TryRegister<TArgs>(Action<TArgs> listener, Func<TArgs, bool> canExecuteListener)
                where TArgs : GlobalDelegateArgs
            {
                listener.Check4ArgumentNull();
                canExecuteListener.Check4ArgumentNull();
                return this.InnerAdd(listener, canExecuteListener, false);
            }

            /// <summary>
            /// Entregistriert den angegebenen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            /// <exception cref="SynchronizationLockException"></exception>
            public virtual void Unregister<TArgs>(Action<TArgs> listener)
                where TArgs : GlobalDelegateArgs
            {
                listener.Check4ArgumentNull();
                // An args type with no entry makes InnerRemove return false without throwing, so
                // unregistering a handler that was never registered does nothing.
                this.InnerRemove(listener, true);
            }

            /// <summary>
            /// Entregistriert den angegebenen GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            /// <exception cref="ArgumentNullException"></exception>
            public virtual bool TryUnregister<TArgs>(Action<TArgs> listener)
                where TArgs : GlobalDelegateArgs
            {
                listener.Check4ArgumentNull();
                return this.InnerRemove(listener, false);
            }

            /// <summary>
            /// Entregistriert alle GlobalDelegateListener aller Argument-Klassen.
            /// </summary>
            public virtual void Clear()
            {
                // Drops every type entry at once and does not take Lock.
                this._registeredListeners.Clear();
            }

            /// <summary>
            /// Entregistriert alle GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            /// <exception cref="SynchronizationLockException"></exception>
            public virtual void Clear<TArgs>()
            {
                // Removes only the exact TArgs entry; entries for derived or base args classes
                // stay registered.
                this.InnerRemoveRange<TArgs>(true);
            }

            /// <summary>
            /// Entregistriert alle GlobalDelegateListener für die durch TArgs angegebene Argument-Klasse.
            /// </summary>
            public virtual bool TryClear<TArgs>()
            {
                return this.InnerRemoveRange<TArgs>(false);
            }

            public virtual void Execute<TArgs>(TArgs args)
                where TArgs : GlobalDelegateArgs
            {
                args.Check4ArgumentNull();
                // Dispatch uses the generic TArgs, not args.GetType(). For example, Execute<A>(new
                // B()), where B derives from A, reaches listeners of A and its base classes but
                // not those registered for B.
                this.NotifyEffectiveListeners(args);
            }

            public int GetRegisteredListenersCount<TArgs>(bool countInheritedListeners = true)
            {
                var type = typeof(TArgs);

                // Example: with B deriving from A, one listener on A and two on B, the count for B
                // is 3, for B without inherited listeners it is 2, and for A it is 1.
                if (countInheritedListeners) return this.GetEffectiveListeners(type).Count();

                return !this._registeredListeners.TryGetValue(type, out var listeners) ? 0 : listeners.Count;
            }

            protected virtual bool InnerAdd<TArgs>(Action<TArgs> listener, Func<TArgs, bool> canExecuteListener, bool throwOnFailure)
                where TArgs : GlobalDelegateArgs
            {
                canExecuteListener.Check4ArgumentNull();
                listener.Check4ArgumentNull();

                var type = typeof(TArgs);

                // TryAdd fails here only when another thread added the same key after the
                // TryGetValue; that race is reported as a failure, not retried.
                if (!this._registeredListeners.TryGetValue(type, out var listeners))
                {
                    if (!this._registeredListeners.TryAdd(type, new List<EventListener>()))
                    {
                        if (throwOnFailure)
                            throw new SynchronizationLockException("Ein GlobalDelegateListener für den Typ " + typeof(TArgs).Name +
                                                                   " konnte nicht registriert werden.");

                        return false;
                    }

                    listeners = this._registeredListeners[type];
                }

                // Each call wraps the action together with its predicate in a new wrapper; on
                // dispatch the predicate is asked before the action runs.
                var eventListener = new EventListener<TArgs>(listener, canExecuteListener);
                AddToListenerList(listeners, eventListener);
                return true;
            }

            protected virtual bool InnerRemove<TArgs>(Action<TArgs> listener, bool throwOnFailure)
                where TArgs : GlobalDelegateArgs
            {
                listener.Check4ArgumentNull();

                var type = typeof(TArgs);

                if (!this._registeredListeners.TryGetValue(type, out var listeners)) return false;
                lock (Lock)
                {
                    // Matches by delegate equality, meaning same method and target. ToArray copies
                    // the matches first because a List must not change while it is being
                    // enumerated.
                    foreach (var eventListener in listeners.OfType<EventListener<TArgs>>().Where(lst => lst.ExecuteMethod.Equals(listener))
                        .ToArray()) listeners.Remove(eventListener);
                }

                // If other handlers remain, the result is true whether or not one matched. An
                // emptied list has its type entry removed, and that removal decides the result.
                return listeners.Count != 0 || this.InnerRemoveRange<TArgs>(throwOnFailure);
            }

            protected virtual bool InnerRemoveRange<TArgs>(bool throwOnFailure)
            {
                var type = typeof(TArgs);

                // A type with no entry returns false without throwing, even when throwOnFailure is
                // true.
                if (!this._registeredListeners.ContainsKey(type)) return false;

                // TryRemove can fail here only when another thread removed the key after the
                // ContainsKey check.
                if (!this._registeredListeners.TryRemove(type, out _))
                {
                    if (throwOnFailure)
                        throw new SynchronizationLockException("Die GlobalDelegateListeners für den Typ " + typeof(TArgs).Name +
                                                               " konnten nicht deregistriert werden.");

                    return false;
                }

                return true;
            }

            protected virtual void NotifyEffectiveListeners<TArgs>(TArgs args)
                where TArgs : GlobalDelegateArgs
            {
                // Iterating a copied array lets handlers register or unregister during dispatch
                // without changing this run. Handlers run outside Lock on the caller's thread, and
                // an exception from one stops the rest.
                var effectiveListeners = this.GetEffectiveListeners(typeof(TArgs)).ToArray();

                foreach (var listener in effectiveListeners)
                {
                    if (listener.CanExecute(args)) listener.Execute(args);
                }
            }

            protected virtual IEnumerable<EventListener> GetEffectiveListeners(Type argsType)
            {
                lock (Lock)
                {
                    // ToArray runs inside the lock so the lists are read while no add or remove is
                    // in progress; a lazy query would run only after the lock was released. The
                    // order across args types follows the dictionary's enumeration, which is not
                    // defined.
                    return this.GetEffectiveArgsTypes(argsType)
                        .SelectMany(type => this._registeredListeners.TryGetValue(type, out var listeners) ? listeners : Enumerable.Empty<EventListener>())
                        .ToArray();
                }
            }

            protected virtual IEnumerable<Type> GetEffectiveArgsTypes(Type argsType)
            {
                // IsSubclassOf is strict and ignores interfaces, hence the separate equality test;
                // only the args class itself and its base classes match.
                return this._registeredListeners.Keys.Where(type => argsType == type || argsType.IsSubclassOf(type));
            }

            /// <summary>
            /// This non-generic base lets one list store wrappers for any args type and lets
            /// dispatch call them with an object argument.
            /// </summary>
            protected abstract class EventListener
            {
                public abstract bool CanExecute(object args);
                public abstract void Execute(object args);
            }

            protected class EventListener<TArgs> : EventListener
                where TArgs : GlobalDelegateArgs
            {
                public EventListener(Action<TArgs> executeMethod, Func<TArgs, bool> canExecuteMethod)
                {
                    this.ExecuteMethod = executeMethod;
                    this.CanExecuteMethod = canExecuteMethod;
                }

                public Action<TArgs> ExecuteMethod { get; }
                public Func<TArgs, bool> CanExecuteMethod { get; }

                /// <summary>
                /// Returns false for args that are not TArgs, so the predicate only ever sees the
                /// matching type.
                /// </summary>
                public override bool CanExecute(object args) => args is TArgs casted && this.CanExecuteMethod.Invoke(casted);

                public override void Execute(object args)
                {
                    // Args of another type are silently ignored.
                    if (args is TArgs casted) this.ExecuteMethod.Invoke(casted);
                }
            }
        }
}
