# Builds both programs into app/ (one folder: they share Data and settings), runs the tests, and
# starts each program against the stand-in server (stubs/server) through http_proxy.
SHELL := /bin/bash
PORT ?= 8808
APP := app
RUN := cd $(APP) && MONO_IOMAP=all http_proxy=http://127.0.0.1:$(PORT) $(if $(DISPLAY),,xvfb-run -a)

.PHONY: build test server run run-lang

build:
	dotnet build 002_MobileFootballEuro2008/src -o $(APP) -nologo -v q
	dotnet build 001_MobileFootballEuro2008/src -o $(APP) -nologo -v q
	dotnet build stubs/server -o stubs/server/bin/app -nologo -v q

test: build
	MONO_IOMAP=all xvfb-run -a dotnet test tests/MobileFootballEuro2008.Tests -nologo
	MONO_IOMAP=all xvfb-run -a dotnet test tests/MobileFootballLang.Tests -nologo

# Starts the stand-in server on stubs/server/www unless one is listening already.
server:
	@(exec 3<>/dev/tcp/127.0.0.1/$(PORT)) 2>/dev/null || { \
	  nohup mono stubs/server/bin/app/StubServer.exe $(PORT) stubs/server/www > stubs/server/bin/server.log 2>&1 & sleep 1; }

run: build server
	$(RUN) mono MobileFootballEuro2008.exe

run-lang: build server
	$(RUN) mono MobileFootballLang.exe
