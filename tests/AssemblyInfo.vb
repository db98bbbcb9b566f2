' The forms share module-level state and one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
