' The tests share the program's Shared state (the current account set, user, date): run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
