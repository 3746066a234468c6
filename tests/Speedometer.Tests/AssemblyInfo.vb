' The tests share the program's main window, so they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
