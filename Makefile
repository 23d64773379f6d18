# make test: builds everything, stand-ins included, and runs all tests.
# make run: starts the program (under Xvfb when there is no display).
# make example: runs the SecuLib example.
OUT := 002_HotConnect/src/bin/Debug/net48
XUNIT := $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe
export MONO_IOMAP := all

build:
	dotnet build 002_HotConnect/tests/Tests.vbproj -nologo -v q
	dotnet build 001_SecuLib/example/SecuLibExample.vbproj -nologo -v q

test: build
	xvfb-run -a mono $(XUNIT) 002_HotConnect/tests/bin/Debug/net48/Tests.dll -parallel none

run: build
	cd $(OUT) && if [ -n "$$DISPLAY" ]; then mono HotConnect.exe; else xvfb-run -a mono HotConnect.exe; fi

example: build
	mono 001_SecuLib/example/bin/Debug/net48/SecuLibExample.exe

.PHONY: build test run example
