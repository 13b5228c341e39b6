' The game's windows share one display connection, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
