' The tests share the program's one window, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
