' The forms share one X display and the programs' global tables, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
